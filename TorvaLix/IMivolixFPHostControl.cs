/*
 * Declares the dual COM interface through which managed code calls the control. Each method is
 * routed by its DispId, and strings cross as BSTRs. Most calls report success as a bool, while
 * Purge and AboutBox return nothing.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    [Guid("04D31B58-5E5C-4AAC-B57F-16856940D60D")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IMivolixFPHostControl
    {
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool OpenPort();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ClosePort();

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Purge();

        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool AddDataField([MarshalAs(UnmanagedType.BStr), In] string DataField);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SendCommand();

        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExtraField([In] int FieldNumber);

        /// <summary>
        /// DispId -552 is the standard ActiveX id for showing an About dialog.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AboutBox();
    }
}
