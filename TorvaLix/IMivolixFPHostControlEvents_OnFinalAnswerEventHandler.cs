/*
 * Parameterless callback the sink helper runs when the control raises OnFinalAnswer.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    [ComVisible(false)]
    public delegate void IMivolixFPHostControlEvents_OnFinalAnswerEventHandler();
}
