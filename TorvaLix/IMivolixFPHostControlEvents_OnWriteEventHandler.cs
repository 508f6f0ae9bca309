/*
 * Callback the sink helper runs on OnWrite, receiving that event's BSTR argument as a managed
 * string.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    [ComVisible(false)]
    public delegate void IMivolixFPHostControlEvents_OnWriteEventHandler([MarshalAs(UnmanagedType.BStr), In] string Value);
}
