#pragma warning disable 1591 // Missing XML comment for publicly visible type or member
namespace MEMORIALGERAL {

	public partial class FormMEMORIALGERAL : global::System.Windows.Forms.Form {
		#region Eventos do Controle TXT11

		private void TXT11_TextChanged ( object sender, global::System.EventArgs e ) {
			ModMEMORIALGERAL.UserInput = this.TXT11.Text;
		}

		#endregion 

		#region Nested types

		private struct ControlPlaces {
			public global::System.Windows.Forms.Control Contrl;
			public float Left;
			public float Top;
			public float Width;
			public float Height;
		}

		#endregion
	}

}
#pragma warning restore 1591
