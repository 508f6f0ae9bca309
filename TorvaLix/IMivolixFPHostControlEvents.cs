/*
 * Declares the dispatch-only outgoing interface the COM control calls to raise its nine events.
 * The sink helper implements it and forwards each call to a stored delegate, so any change here
 * must be mirrored in the sink helper and the delegate types.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("3886B3F5-A08D-440A-AEA3-3305A034DB41")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface IMivolixFPHostControlEvents
    {
        /// <summary>
        /// Ids 1 to 9 must match the ids the control uses when it invokes the sink through
        /// IDispatch, since dispatch calls are matched by id and not by name.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnOpen();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnClose();

        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnAck();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnNack();

        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnIntermediateAnswer();

        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnFinalAnswer();

        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnError();

        /// <summary>
        /// OnWrite and OnRead are the only events that carry data: a single BSTR passed in and
        /// marshalled to a managed string.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnWrite([MarshalAs(UnmanagedType.BStr), In] string Value);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnRead([MarshalAs(UnmanagedType.BStr), In] string Value);
    }
}
