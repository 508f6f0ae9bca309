/*
 * Callback the sink helper runs on OnRead, receiving that event's BSTR argument as a managed
 * string.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    [ComVisible(false)]
    public delegate void IMivolixFPHostControlEvents_OnReadEventHandler([MarshalAs(UnmanagedType.BStr), In] string Value);
}
