/*
 * Registers the AutoCAD command 5MEMORIALLOTES, which opens FormMEMORIALLOTES as a modal dialog;
 * Initialize and Terminate do nothing on load or unload.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Runtime;

namespace MEMORIALLOTES.MEMORIALLOTES
{
    public class ClassMEMORIALLOTES : IExtensionApplication
    {
        void IExtensionApplication.Initialize() { }
        void IExtensionApplication.Terminate() { }

        [CommandMethod("5MEMORIALLOTES")]
        public void NewCmd1()
        {
            var f = new FormMEMORIALLOTES();
            Application.ShowModalDialog(f);
        }
    }
}
