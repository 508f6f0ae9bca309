/*
 * Implements the TM_FISCAL __TM950 event interface and keeps the AxTM950 control passed at
 * construction.
 */
namespace AxTM_FISCAL
{
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// COM clients see only the implemented interfaces, with no class interface generated.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxTM950EventMulticaster : TM_FISCAL.__TM950
    {
        
        private AxTM950 parent;
        
        public AxTM950EventMulticaster(AxTM950 parent)
        {
            this.parent = parent;
        }
    }
}
