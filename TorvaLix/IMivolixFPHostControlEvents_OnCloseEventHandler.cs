/*
 * Parameterless callback the sink helper runs when the control raises OnClose.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    [ComVisible(false)]
    public delegate void IMivolixFPHostControlEvents_OnCloseEventHandler();
}
