/*
 * Checks that NewCmd1 of ClassMEMORIALLOTES, run with the listed registry values under MLOREG set
 * to "0", shows FormMEMORIALLOTES, and that entering "Jardim" and clicking CMDMEMORIAL leaves
 * VIXTIPO at 5 in the module and in the registry and stores the description as VSXDESCRICAO.
 */
using Microsoft.Win32;
using MEMORIALLOTES;
using MEMORIALLOTES.MEMORIALLOTES;
using Xunit;

namespace Tests.CS
{
    public class MEMORIALLOTESTests
    {
        [Fact]
        public void Command_opens_the_panel_and_a_step_leaves_its_code_and_fields()
        {
            var k = Registry.CurrentUser.CreateSubKey(ModMEMORIALLOTES.MLOREG);
            foreach (var v in new[] { "VSXIDE", "VSXIDEV", "VSXDRV", "VSXDRVT", "VIXTIPO", "VSXESCALA", "VSXESCLA4", "VSXOBSERVA" }) k.SetValue(v, "0");
            k.Close();
            Host.WithDialog<FormMEMORIALLOTES>(() => new ClassMEMORIALLOTES().NewCmd1(), f =>
            {
                f.TXTDESCRICAO.Text = "Jardim";
                f.CMDMEMORIAL.PerformClick();
            });
            Assert.Equal(5, ModMEMORIALLOTES.VIXTIPO);
            k = Registry.CurrentUser.OpenSubKey(ModMEMORIALLOTES.MLOREG);
            Assert.Equal("Jardim", k.GetValue("VSXDESCRICAO"));
            Assert.Equal(5, k.GetValue("VIXTIPO"));
        }
    }
}
