/*
 * Click handlers for the form's buttons. Three of them (CMDBDPR, CMDBD, CMDBDVT) repeat the same
 * sequence. Each reads an identifier from the current user's registry, then reads licence type,
 * serial and NCGC values from a subkey named after that identifier. It shows the licence notices
 * unless the shared FLAGMSG is already set, then sets FORMBDABA and opens FORMBD modally. CMDBD
 * also passes the form's fields to FORMBD through ModMEMORIALINCRA's X fields and copies some back
 * when FLAGBDEXP returns true. The remaining handlers set XTIPO, save through GR_VAR_REGX when
 * allowed, and close the form.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace MEMORIALINCRA;

[DesignerGenerated]
public partial class FormMEMORIALINCRA : Form
{
	private void CMDBDPR_Click(object sender, EventArgs e)
	{
		// The IDEV value read here names the subkey opened next; CreateSubKey opens the key,
		// creating it if it is absent.
		var registryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\\\VALNERO");
		ModMEMORIALINCRA.XIDEV = registryKey.GetValue("IDEV").ToString();
		registryKey.Close();
		var registryKey2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\\\Valnero\\\\" + ModMEMORIALINCRA.XIDEV);
		// A missing ITIPOPROT value yields 0, which falls into the else branch below.
		ModMEMORIALINCRA.XITIPO = Conversions.ToInteger(registryKey2.GetValue("ITIPOPROT", 0));
		ModMEMORIALINCRA.XNSERIE = registryKey2.GetValue("NSERIE", "").ToString();
		ModMEMORIALINCRA.XNCG = registryKey2.GetValue("NCGC", "").ToString();
		registryKey2.Close();
		// Only types 3 and 4 take this branch, and XCPJ then carries the NCGC value; any other
		// type sets XCPJ to the fixed eleven-zero string.
		if (ModMEMORIALINCRA.XITIPO == 3 || ModMEMORIALINCRA.XITIPO == 4)
		{
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("LICENÇA ADQUIRIDA PARA >>> " + ModMEMORIALINCRA.XNSERIE + " <<<\r\n\r\nESTE BANCO DE DADOS É ARMAZENADO EM NUVEM \r\nE RESTRITO A ESTE NUMERO DE SERIE");
			}
			// FLAGMSG lives on the module, so once any of the three handlers sets it, no later
			// click shows these notices again.
			ModMEMORIALINCRA.FLAGMSG = true;
			ModMEMORIALINCRA.XCPJ = ModMEMORIALINCRA.XNCG;
		}
		else
		{
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("VERSÃO DE TESTES 30 DIAS\r\nESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS");
			}
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("PARA LICENÇA ADQUIRIDA\r\nO BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE");
			}
			ModMEMORIALINCRA.FLAGMSG = true;
			ModMEMORIALINCRA.XCPJ = "00000000000";
		}
		// The three handlers differ here: they set FORMBDABA to 1, 2 or 3 before opening the same
		// FORMBD.
		ModMEMORIALINCRA.FORMBDABA = 1;
		var form = new FORMBD();
		Teigha.ApplicationServices.Application.ShowModalDialog(form);
	}

	private void CMDBD_Click(object sender, EventArgs e)
	{
		// The module's X fields carry the current entries into FORMBD.
		ModMEMORIALINCRA.X01 = TXTCODIGO.Text;
		ModMEMORIALINCRA.X02 = TXTIMOVEL.Text;
		ModMEMORIALINCRA.X03 = TXTPROPRIETARIO.Text;
		ModMEMORIALINCRA.X04 = TXTMUNICIPIO.Text;
		ModMEMORIALINCRA.X05 = TXTESTADO.Text;
		ModMEMORIALINCRA.X06 = TXTCOMARCA.Text;
		ModMEMORIALINCRA.X07 = TXTMATRICULA.Text;
		ModMEMORIALINCRA.X08 = TXTCERTIFICA.Text;
		ModMEMORIALINCRA.X09 = TXTCPFCNPJ.Text;
		ModMEMORIALINCRA.X10 = "X";
		ModMEMORIALINCRA.X16 = "X";
		ModMEMORIALINCRA.X17 = TXTCNS.Text;
		ModMEMORIALINCRA.X18 = TXTCINCRA.Text;
		ModMEMORIALINCRA.X71 = TXTRESPONSAVEL.Text;
		ModMEMORIALINCRA.X72 = TXTTITULO.Text;
		var text = ComboBox2.Text;
		// CompareString with TextCompare is case-insensitive, so "crt" also matches, and the
		// prefix keeps the combo text as typed. For example, "CFT" with "12345" gives X73
		// "CFT12345". Any other choice, such as CREA, stores the number alone.
		if (Operators.CompareString(text, "CRT", TextCompare: true) == 0)
		{
			ModMEMORIALINCRA.X73 = ComboBox2.Text + TXTCREA.Text;
		}
		else if (Operators.CompareString(text, "CFT", TextCompare: true) == 0)
		{
			ModMEMORIALINCRA.X73 = ComboBox2.Text + TXTCREA.Text;
		}
		else if (Operators.CompareString(text, "CFTA", TextCompare: true) == 0)
		{
			ModMEMORIALINCRA.X73 = ComboBox2.Text + TXTCREA.Text;
		}
		else if (Operators.CompareString(text, "CAU", TextCompare: true) == 0)
		{
			ModMEMORIALINCRA.X73 = ComboBox2.Text + TXTCREA.Text;
		}
		else if (Operators.CompareString(text, "RRT", TextCompare: true) == 0)
		{
			ModMEMORIALINCRA.X73 = ComboBox2.Text + TXTCREA.Text;
		}
		else
		{
			ModMEMORIALINCRA.X73 = TXTCREA.Text;
		}
		ModMEMORIALINCRA.X74 = TXTART.Text;
		// FLAGBDEXP is cleared before the dialog opens so that a true value left from an earlier
		// run cannot trigger the copy-back below.
		ModMEMORIALINCRA.FLAGBDEXP = false;
		var registryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\\\VALNERO");
		ModMEMORIALINCRA.XIDEV = registryKey.GetValue("IDEV").ToString();
		registryKey.Close();
		var registryKey2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\\\Valnero\\\\" + ModMEMORIALINCRA.XIDEV);
		ModMEMORIALINCRA.XITIPO = Conversions.ToInteger(registryKey2.GetValue("ITIPOPROT", 0));
		ModMEMORIALINCRA.XNSERIE = registryKey2.GetValue("NSERIE", "").ToString();
		ModMEMORIALINCRA.XNCG = registryKey2.GetValue("NCGC", "").ToString();
		registryKey2.Close();
		if (ModMEMORIALINCRA.XITIPO == 3 || ModMEMORIALINCRA.XITIPO == 4)
		{
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("LICENÇA ADQUIRIDA PARA >>> " + ModMEMORIALINCRA.XNSERIE + " <<<\r\n\r\nESTE BANCO DE DADOS É ARMAZENADO EM NUVEM \r\nE RESTRITO A ESTE NUMERO DE SERIE");
			}
			ModMEMORIALINCRA.FLAGMSG = true;
			ModMEMORIALINCRA.XCPJ = ModMEMORIALINCRA.XNCG;
		}
		else
		{
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("VERSÃO DE TESTES 30 DIAS\r\nESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS");
			}
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("PARA LICENÇA ADQUIRIDA\r\nO BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE");
			}
			ModMEMORIALINCRA.FLAGMSG = true;
			ModMEMORIALINCRA.XCPJ = "00000000000";
		}
		ModMEMORIALINCRA.FORMBDABA = 2;
		var form = new FORMBD();
		// ShowModalDialog blocks until FORMBD closes, so the check below sees whatever FORMBD left
		// in the module fields.
		Teigha.ApplicationServices.Application.ShowModalDialog(form);
		// The copy-back runs only when FORMBD set FLAGBDEXP, and it restores only the code,
		// responsible, title and registration fields.
		if (ModMEMORIALINCRA.FLAGBDEXP)
		{
			TXTCODIGO.Text = ModMEMORIALINCRA.X01;
			TXTRESPONSAVEL.Text = ModMEMORIALINCRA.X71;
			TXTTITULO.Text = ModMEMORIALINCRA.X72;
			// CFTA must be tested before CFT, because "CFTA999" would also pass the three-letter
			// CFT test and leave "A999" in TXTCREA. This branch takes Mid(X73, 5), which gives
			// "999".
			if (Operators.CompareString(Strings.Mid(ModMEMORIALINCRA.X73, 1, 4), "CFTA", TextCompare: true) == 0)
			{
				TXTCREA.Text = Strings.Mid(ModMEMORIALINCRA.X73, 5);
				ComboBox2.Text = Strings.Mid(ModMEMORIALINCRA.X73, 1, 4);
			}
			else if (Operators.CompareString(Strings.Mid(ModMEMORIALINCRA.X73, 1, 3), "CFT", TextCompare: true) == 0)
			{
				TXTCREA.Text = Strings.Mid(ModMEMORIALINCRA.X73, 4);
				ComboBox2.Text = Strings.Mid(ModMEMORIALINCRA.X73, 1, 3);
			}
			else if (Operators.CompareString(Strings.Mid(ModMEMORIALINCRA.X73, 1, 3), "CRT", TextCompare: true) == 0)
			{
				TXTCREA.Text = Strings.Mid(ModMEMORIALINCRA.X73, 4);
				ComboBox2.Text = Strings.Mid(ModMEMORIALINCRA.X73, 1, 3);
			}
			else if (Operators.CompareString(Strings.Mid(ModMEMORIALINCRA.X73, 1, 3), "CAU", TextCompare: true) == 0)
			{
				TXTCREA.Text = Strings.Mid(ModMEMORIALINCRA.X73, 4);
				ComboBox2.Text = Strings.Mid(ModMEMORIALINCRA.X73, 1, 3);
			}
			else if (Operators.CompareString(Strings.Mid(ModMEMORIALINCRA.X73, 1, 3), "RRT", TextCompare: true) == 0)
			{
				TXTCREA.Text = Strings.Mid(ModMEMORIALINCRA.X73, 4);
				ComboBox2.Text = Strings.Mid(ModMEMORIALINCRA.X73, 1, 3);
			}
			else
			{
				// A value with none of the known prefixes is shown as CREA. This mirrors the save
				// path, which stores CREA numbers without a prefix.
				TXTCREA.Text = ModMEMORIALINCRA.X73;
				ComboBox2.Text = "CREA";
			}
		}
	}

	private void CMDBDVT_Click(object sender, EventArgs e)
	{
		var registryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\\\VALNERO");
		ModMEMORIALINCRA.XIDEV = registryKey.GetValue("IDEV").ToString();
		registryKey.Close();
		var registryKey2 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\\\Valnero\\\\" + ModMEMORIALINCRA.XIDEV);
		ModMEMORIALINCRA.XITIPO = Conversions.ToInteger(registryKey2.GetValue("ITIPOPROT", 0));
		ModMEMORIALINCRA.XNSERIE = registryKey2.GetValue("NSERIE", "").ToString();
		ModMEMORIALINCRA.XNCG = registryKey2.GetValue("NCGC", "").ToString();
		registryKey2.Close();
		if (ModMEMORIALINCRA.XITIPO == 3 || ModMEMORIALINCRA.XITIPO == 4)
		{
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("LICENÇA ADQUIRIDA PARA >>> " + ModMEMORIALINCRA.XNSERIE + " <<<\r\n\r\nESTE BANCO DE DADOS É ARMAZENADO EM NUVEM \r\nE RESTRITO A ESTE NUMERO DE SERIE");
			}
			ModMEMORIALINCRA.FLAGMSG = true;
			ModMEMORIALINCRA.XCPJ = ModMEMORIALINCRA.XNCG;
		}
		else
		{
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("VERSÃO DE TESTES 30 DIAS\r\nESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS");
			}
			if (!ModMEMORIALINCRA.FLAGMSG)
			{
				Interaction.MsgBox("PARA LICENÇA ADQUIRIDA\r\nO BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE");
			}
			ModMEMORIALINCRA.FLAGMSG = true;
			ModMEMORIALINCRA.XCPJ = "00000000000";
		}
		ModMEMORIALINCRA.FORMBDABA = 3;
		var form = new FORMBD();
		Teigha.ApplicationServices.Application.ShowModalDialog(form);
	}

	private void CMDVIDEOAULA_Click(object sender, EventArgs e)
	{
		// GR_VAR_REGX saves XTIPO before the form closes.
		XTIPO = 14;
		GR_VAR_REGX();
		Close();
	}

	private void CMDCONSULTAI3GEO_Click(object sender, EventArgs e)
	{
		// The form closes only when VERIFICADADOSX leaves XFLAGVERIFICA false; otherwise it stays
		// open and nothing is saved.
		VERIFICADADOSX();
		if (!XFLAGVERIFICA)
		{
			XTIPO = 81;
			GR_VAR_REGX();
			Close();
		}
	}

	private void CMDCONSULTAUMAP_Click(object sender, EventArgs e)
	{
		VERIFICADADOSX();
		if (!XFLAGVERIFICA)
		{
			XTIPO = 82;
			GR_VAR_REGX();
			Close();
		}
	}

	private void CMDSAIR_Click(object eventSender, EventArgs eventArgs)
	{
		XTIPO = 0;
		// Without FLAGOK, only VXTIPO (0) is written to the MEMREG key as a DWORD, in place of the
		// full GR_VAR_REGX save.
		if (ModMEMORIALINCRA.FLAGOK)
		{
			GR_VAR_REGX();
		}
		else
		{
			// ReadWriteSubTree opens the key as writable so that the SetValue call below can
			// succeed.
			ModMEMORIALINCRA.K_MEMREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(ModMEMORIALINCRA.MEMREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree);
			ModMEMORIALINCRA.K_MEMREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord);
			ModMEMORIALINCRA.K_MEMREG.Close();
		}
		Close();
	}
}
