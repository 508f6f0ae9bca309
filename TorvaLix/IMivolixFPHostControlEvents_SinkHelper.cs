/*
 * Receives the control's event calls as the COM-visible implementation of the events interface.
 * Each call is forwarded to the matching delegate field, and nothing happens when that field is
 * null. The event provider creates one helper per subscription, sets its cookie and one delegate,
 * and later uses the cookie to disconnect it.
 */
using System.Reflection;
using System.Runtime.InteropServices;
[assembly: AssemblyVersion("1.8.0.0")]

namespace TorvaLix
{
/// <summary>
/// ClassInterfaceType.None exposes only the implemented events interface to COM, and FHidden marks
/// the type as hidden in the type library.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class IMivolixFPHostControlEvents_SinkHelper : IMivolixFPHostControlEvents
{
  /// <summary>
  /// Advise cookie for this sink's connection; it stays 0 until the provider stores the value
  /// returned by Advise.
  /// </summary>
  public int m_dwCookie;

  /// <summary>
  /// Each handler checks its delegate for null first, since a sink holds only the delegate for the
  /// event it was created for.
  /// </summary>
  public void OnOpen()
  {
    if (m_OnOpenDelegate != null)
    {
      m_OnOpenDelegate();
      return;
    }
  }

  public void OnClose()
  {
    if (m_OnCloseDelegate != null)
    {
      m_OnCloseDelegate();
      return;
    }
  }

  public void OnAck()
  {
    if (m_OnAckDelegate != null)
    {
      m_OnAckDelegate();
      return;
    }
  }

  public void OnNack()
  {
    if (m_OnNackDelegate != null)
    {
      m_OnNackDelegate();
      return;
    }
  }

  public void OnIntermediateAnswer()
  {
    if (m_OnIntermediateAnswerDelegate != null)
    {
      m_OnIntermediateAnswerDelegate();
      return;
    }
  }

  public void OnFinalAnswer()
  {
    if (m_OnFinalAnswerDelegate != null)
    {
      m_OnFinalAnswerDelegate();
      return;
    }
  }

  public void OnError()
  {
    if (m_OnErrorDelegate != null)
    {
      m_OnErrorDelegate();
      return;
    }
  }

  /// <summary>
  /// The string argument is passed through unchanged to the subscribed delegate.
  /// </summary>
  public void OnWrite(string Value)
  {
    if (m_OnWriteDelegate != null)
    {
      m_OnWriteDelegate(Value);
      return;
    }
  }

  public void OnRead(string Value)
  {
    if (m_OnReadDelegate != null)
    {
      m_OnReadDelegate(Value);
      return;
    }
  }

  public IMivolixFPHostControlEvents_OnOpenEventHandler m_OnOpenDelegate;

  public IMivolixFPHostControlEvents_OnCloseEventHandler m_OnCloseDelegate;

  public IMivolixFPHostControlEvents_OnAckEventHandler m_OnAckDelegate;

  public IMivolixFPHostControlEvents_OnNackEventHandler m_OnNackDelegate;

  public IMivolixFPHostControlEvents_OnIntermediateAnswerEventHandler m_OnIntermediateAnswerDelegate;

  public IMivolixFPHostControlEvents_OnFinalAnswerEventHandler m_OnFinalAnswerDelegate;

  public IMivolixFPHostControlEvents_OnErrorEventHandler m_OnErrorDelegate;

  public IMivolixFPHostControlEvents_OnWriteEventHandler m_OnWriteDelegate;

  public IMivolixFPHostControlEvents_OnReadEventHandler m_OnReadDelegate;

  /// <summary>
  /// Internal, so only code in this assembly, such as the event provider, creates sinks; every
  /// field starts at zero or null.
  /// </summary>
  internal IMivolixFPHostControlEvents_SinkHelper()
  {
    m_dwCookie = 0;
    m_OnOpenDelegate = null;
    m_OnCloseDelegate = null;
    m_OnAckDelegate = null;
    m_OnNackDelegate = null;
    m_OnIntermediateAnswerDelegate = null;
    m_OnFinalAnswerDelegate = null;
    m_OnErrorDelegate = null;
    m_OnWriteDelegate = null;
    m_OnReadDelegate = null;
  }
}
}
