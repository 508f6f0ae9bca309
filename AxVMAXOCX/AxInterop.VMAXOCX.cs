/*
 * Defines a class that implements __VMAX and keeps a reference to its owning AxVMAX instance.
 */
#pragma warning disable 1591

namespace AxVMAXOCX {
    
    
    /// <summary>
    /// None gives COM no generated class interface, exposing only implemented interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxVMAXEventMulticaster : VMAXOCX.__VMAX {
        private AxVMAX parent;
        public AxVMAXEventMulticaster(AxVMAX parent) {
            this.parent = parent;
        }
    }
}
