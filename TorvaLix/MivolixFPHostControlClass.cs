/*
 * Declares the creatable COM control class itself. The runtime creates the COM object behind it
 * and forwards each method call to that object, and ComSourceInterfaces names the events interface
 * the control raises.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
#pragma warning disable 1591

namespace TorvaLix
{
    /// <summary>
    /// The ComSourceInterfaces list is a null-separated string ended by a double null, naming the
    /// events interface by its full managed name.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("E04D042E-01D5-4550-A050-77E8768E22DF")]
    [ComSourceInterfaces("TorvaLix.IMivolixFPHostControlEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComImport]
    public class MivolixFPHostControlClass : IMivolixFPHostControl, MivolixFPHostControl, IMivolixFPHostControlEvents_Event
    {
        /// <summary>
        /// Extern with MethodCodeType.Runtime means there is no managed body; the runtime supplies
        /// the call into the COM object. Each method is declared with the same DispId as in the
        /// interface.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool OpenPort();
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ClosePort();
        
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Purge();
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool AddDataField([MarshalAs(UnmanagedType.BStr), In] string DataField);
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool SendCommand();
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExtraField([In] int FieldNumber);
        
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
    }
}
