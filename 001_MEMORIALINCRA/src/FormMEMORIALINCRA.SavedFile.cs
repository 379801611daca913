/*
 * Loads a saved memorial file into the form and the module's shared state, and totals the
 * perimeter from the loaded distances. LER_DADOSX opens the file on channel 2, reads the first
 * line and, by its prefix, hands the still-open channel to a reader that goes on with LineInput(2)
 * from the second line. LER_DADOSX00 expects a fixed sequence: header lines, a point count, that
 * many semicolon-separated vertex lines, then forty lines of settings, with most values starting
 * at the fourth character. It fills text boxes, combo boxes and the per-vertex arrays, and sets
 * NCDD, which SUB_PERIMETRO later uses for rounding.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using static MEMORIALINCRA.ModMEMORIALINCRA;

namespace MEMORIALINCRA
{
	public partial class FormMEMORIALINCRA : Form
	{
		/// <summary>
		/// Sums the first XNPT entries of XDISTANCIA, each rounded to NCDD decimals before it is
		/// added, and stores the total as text in XPERIMETRO. With XNPT zero or less, XPERIMETRO
		/// keeps its old value. For example, distances "3.456" and "1.004" with NCDD 2 add 3.46 and
		/// 1.00, giving "4.46".
		/// </summary>
		public void SUB_PERIMETRO()
		{
			int J;
			if (XNPT > 0)
			{
				double XSOMA = 0.0;
				J = XNPT - 1;
				for (I = 0; I <= J; I++)
					XSOMA += Math.Round(Conversion.Val(XDISTANCIA[I]), NCDD);
				// ToString follows the current culture and may write a comma, so the Replace makes
				// the decimal separator a period.
				XPERIMETRO = XSOMA.ToString().Replace(",", ".");
			}
		}


		// INICIO CORREÇÃO 22/02/2020
		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		private void LER_DADOSX()
		{
			// A missing file returns without a message and leaves the form as it was.
			if (!System.IO.File.Exists(XARQM))
				return;

			// Channel 2 stays open while the chosen reader runs, because each reader keeps reading
			// from it after the first line taken here.
			FileSystem.FileOpen(2, XARQM, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1);
			X00 = FileSystem.LineInput(2);
			// Prefixes are compared ignoring case. "00**INCRA" is tested before the general "00**"
			// branch, and that branch excludes "00**GERAL", so such files reach their own message
			// instead of LER_DADOSXXX.
			if (Operators.CompareString(Strings.Mid(X00, 1, 9), "00**INCRA", true) == 0)
			{
				LER_DADOSX00();
			}
			else if (Operators.CompareString(Strings.Mid(X00, 1, 4), "00-*", true) == 0)
			{
				LER_DADOSX00();
			}
			else if (Operators.CompareString(Strings.Mid(X00, 1, 4), "00**", true) == 0 && Operators.CompareString(Strings.Mid(X00, 1, 9), "00**GERAL", true) != 0)
			{
				LER_DADOSXXX();
			}
			else if (Operators.CompareString(Strings.Mid(X00, 1, 3), "01-", true) == 0)
			{
				LER_DADOSXVV();
			}
			else if (Operators.CompareString(Strings.Mid(X00, 1, 9), "00**GERAL", true) == 0)
			{
				Interaction.MsgBox("*** ESTE ARQUIVO É DO MEMORIAL GERAL, NÃO PODE SER ABERTO AQUI. ***");
			}
			else
			{
				Interaction.MsgBox("*** FORMATO DE ARQUIVO INVALIDO, NÃO PODE SER ABERTO. ***");
			}

			// The readers do not close channel 2 themselves, so it is closed here once the chosen
			// branch returns.
			FileSystem.FileClose(2);

		}

		/// <summary>
		/// Reads a file whose first line starts with "00**INCRA" or "00-*", continuing from the
		/// line after that header. Each value line begins with a three-character tag, so Mid(...,
		/// 4) takes the value after it. The LineInput calls follow the file's line order, including
		/// lines whose value is not placed anywhere, so that every later read lands on the right
		/// line.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		private void LER_DADOSX00()
		{
			int J;

			X01 = FileSystem.LineInput(2);
			X02 = FileSystem.LineInput(2);
			X03 = FileSystem.LineInput(2);
			X04 = FileSystem.LineInput(2);
			X05 = FileSystem.LineInput(2);
			X06 = FileSystem.LineInput(2);
			X07 = FileSystem.LineInput(2);
			X08 = FileSystem.LineInput(2);
			X09 = FileSystem.LineInput(2);
			X10 = FileSystem.LineInput(2);
			TXTCODIGO.Text = Strings.Mid(X01, 4);
			TXTIMOVEL.Text = Strings.Mid(X02, 4);
			TXTPROPRIETARIO.Text = Strings.Mid(X03, 4);
			TXTMUNICIPIO.Text = Strings.Mid(X04, 4);
			TXTESTADO.Text = Strings.Mid(X05, 4);
			TXTCOMARCA.Text = Strings.Mid(X06, 4);
			TXTMATRICULA.Text = Strings.Mid(X07, 4);
			TXTCERTIFICA.Text = Strings.Mid(X08, 4);
			TXTCPFCNPJ.Text = Strings.Mid(X09, 4);
			X11 = FileSystem.LineInput(2);
			X12 = FileSystem.LineInput(2);
			X13 = FileSystem.LineInput(2);
			X14 = FileSystem.LineInput(2);
			X15 = FileSystem.LineInput(2);
			X16 = FileSystem.LineInput(2);
			ComboBox3.Text = Strings.Mid(X15, 4);
			ComboBox4.Text = Strings.Mid(X11, 4);
			ComboBox5.Text = Strings.Mid(X12, 4);
			ComboBox6.Text = Strings.Mid(X13, 4);
			// An empty X14 makes the first entry of XLPONTO the starting point.
			if (Operators.CompareString(X14, "", true) == 0)
				ComboBox1.Text = XLPONTO[0];
			// preencher ponto inicial
			else
				ComboBox1.Text = Strings.Mid(X14, 4);
			X17 = FileSystem.LineInput(2);
			X18 = FileSystem.LineInput(2);
			TXTCNS.Text = Strings.Mid(X17, 4);
			TXTCINCRA.Text = Strings.Mid(X18, 4);
			// LEITURO DE 19
			X19 = FileSystem.LineInput(2);
			var textSGL = Strings.Mid(X19, 4);
			try
			{
				// A value that does not convert to an integer, an empty one included, falls back
				// to 1.
				XSGL = Conversions.ToInteger(textSGL);
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				XSGL = 1;
				ProjectData.ClearProjectError();
			} // coloca 1 na sistematica 

			X20 = FileSystem.LineInput(2);
			XNPT = Conversions.ToInteger(Strings.Mid(X20, 4));
			if (XNPT > 0)
			{
				J = Conversions.ToInteger(Conversions.ToString(XNPT - 1));
				// LÊ DE 21 ATÉ 50
				string XCADEIA;
				string[] XMOD;
				for (I = 0; I <= J; I++)
				{
					XCADEIA = FileSystem.LineInput(2);
					// Fields are split on ";" and taken by position from index 1 to 32, so a line
					// needs at least 33 fields; field 0 is not read.
					XMOD = XCADEIA.Split(Conversions.ToCharArrayRankOne(";"));
					X21 = XMOD[1];
					X22 = XMOD[2];
					X23 = XMOD[3];
					X23A = XMOD[4];
					X23B = XMOD[5];
					X24 = XMOD[6];
					X25 = XMOD[7];
					X26 = XMOD[8];
					X27 = XMOD[9];
					X28 = XMOD[10];
					X29 = XMOD[11];
					X30 = XMOD[12];
					X31 = XMOD[13];
					X32 = XMOD[14];
					X33 = XMOD[15];
					X34 = XMOD[16];
					X35 = XMOD[17];
					X36 = XMOD[18];
					X37 = XMOD[19];
					X38 = XMOD[20];
					X39 = XMOD[21];
					X40 = XMOD[22];
					X41 = XMOD[23];
					X42 = XMOD[24];
					X43 = XMOD[25];
					X44 = XMOD[26];
					X45 = XMOD[27];
					X46 = XMOD[28];
					X47 = XMOD[29];
					X48 = XMOD[30];
					X49 = XMOD[31];
					X50 = XMOD[32];
					XVERTICE[I] = Strings.Mid(X21, 4);
					XPONTO[I] = Strings.Mid(X22, 4);
					XDISTANCIA[I] = Strings.Mid(X23, 4);
					// INCLUSÃO RAIO E DO COMPRIMENTO EM 24/02/2020
					XRAIO[I] = Strings.Mid(X23A, 5);
					XCOMP[I] = Strings.Mid(X23B, 5);

					// INCLUSÃO DO XCOMP E XRAIO NO CADASTRO DE VERTICES
					XAZIMUTE[I] = Strings.Mid(X24, 4);
					XCOORDX[I] = Strings.Mid(X25, 4);
					XCOORDY[I] = Strings.Mid(X26, 4);
					XSITUACAO[I] = Strings.Mid(X27, 4);
					XCONFRONTA[I] = Strings.Mid(X28, 4);
					XFESCALA[I] = Strings.Mid(X29, 4);
					XLATITUDE[I] = Strings.Mid(X30, 4);
					XLONGITUDE[I] = Strings.Mid(X31, 4);
					XLATDEC[I] = Strings.Mid(X32, 4);
					XLONDEC[I] = Strings.Mid(X33, 4);
					XCOORDZ[I] = Strings.Mid(X34, 4);
					XSGX[I] = Strings.Mid(X35, 4);
					XSGY[I] = Strings.Mid(X36, 4);
					XSGZ[I] = Strings.Mid(X37, 4);
					XCOORDTLX[I] = Strings.Mid(X40, 4);
					XCOORDTLY[I] = Strings.Mid(X41, 4);
					XCOORDTLZ[I] = Strings.Mid(X42, 4);
					XDISTUTM[I] = Strings.Mid(X43, 4);
					XDISTTL[I] = Strings.Mid(X44, 4);
					XAZMUTM[I] = Strings.Mid(X45, 4);
					XAZMTL[I] = Strings.Mid(X46, 4);
					XMETPOS[I] = Strings.Mid(X47, 4);
					XTIPLIM[I] = Strings.Mid(X48, 4);
					XCNS[I] = Strings.Mid(X49, 4);
					XMATR[I] = Strings.Mid(X50, 4);
				}
				try
				{
					// An error while refreshing the point list is discarded, so reading of the
					// remaining lines goes on.
					LBPONTOS_ATUALIZA();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
			}

			// These forty lines are read whether or not there were vertex lines, in the fixed
			// order that the assignments below index into.
			X51 = FileSystem.LineInput(2);
			X52 = FileSystem.LineInput(2);
			X53 = FileSystem.LineInput(2);
			X54 = FileSystem.LineInput(2);
			X55 = FileSystem.LineInput(2);
			X56 = FileSystem.LineInput(2);
			X57 = FileSystem.LineInput(2);
			X58 = FileSystem.LineInput(2);
			X59 = FileSystem.LineInput(2);
			X60 = FileSystem.LineInput(2);
			X61 = FileSystem.LineInput(2);
			X62 = FileSystem.LineInput(2);
			X63 = FileSystem.LineInput(2);
			X64 = FileSystem.LineInput(2);
			X65 = FileSystem.LineInput(2);
			X66 = FileSystem.LineInput(2);
			X67 = FileSystem.LineInput(2);
			X68 = FileSystem.LineInput(2);
			X69 = FileSystem.LineInput(2);
			X70 = FileSystem.LineInput(2);
			X71 = FileSystem.LineInput(2);
			X72 = FileSystem.LineInput(2);
			X73 = FileSystem.LineInput(2);
			X74 = FileSystem.LineInput(2);
			X75 = FileSystem.LineInput(2);
			X76 = FileSystem.LineInput(2);
			X77 = FileSystem.LineInput(2);
			X78 = FileSystem.LineInput(2);
			X79 = FileSystem.LineInput(2);
			X80 = FileSystem.LineInput(2);
			X81 = FileSystem.LineInput(2);
			X82 = FileSystem.LineInput(2);
			X83 = FileSystem.LineInput(2);
			X84 = FileSystem.LineInput(2);
			X85 = FileSystem.LineInput(2);
			X86 = FileSystem.LineInput(2);
			X87 = FileSystem.LineInput(2);
			X88 = FileSystem.LineInput(2);
			X89 = FileSystem.LineInput(2);
			X90 = FileSystem.LineInput(2);



			XDATA = Strings.Mid(X81, 4);
			XAREAM2 = Strings.Mid(X82, 4);
			XAREAHA = Strings.Mid(X83, 4);
			XPERIMETRO = Strings.Mid(X84, 4);
			XAREALOCM2 = Strings.Mid(X85, 4);
			XAREALOCHA = Strings.Mid(X86, 4);
			XPERILOCAL = Strings.Mid(X87, 4);


			XPONTO1 = Strings.Mid(X51, 4);
			XLONGIT = Strings.Mid(X52, 4);
			XLATITU = Strings.Mid(X53, 4);
			XFATORK = Strings.Mid(X54, 4);
			XCONVER = Strings.Mid(X55, 4);
			XDATUM = Strings.Mid(X56, 4);
			// IDATUM is used below as an index into XLDATUM, which sets both ComboBox7 and XDATUM.
			IDATUM = Conversions.ToInteger(Strings.Mid(X57, 4));
			XFLAGC = Strings.Mid(X58, 4);
			XFLAGV = Strings.Mid(X59, 4);
			XFLAGIMP = Strings.Mid(X60, 4);
			// Up to two characters are taken after the tag; a line of three characters or fewer
			// gives an empty value, which becomes 0.
			var textNCDA = Strings.Mid(X61, 4, 2);
			if (Operators.CompareString(textNCDA, "", true) == 0)
				textNCDA = "0";
			NCDA = Conversions.ToInteger(textNCDA);
			// NCDAA = X61 onde X61 é texto&numeral
			// NCDA = 1 "Z"
			// NCDA = 2 "Z\A"
			// NCDA = 3 "Z\A\B"
			// NCDA = 4 "Z\A\B\C"
			var textNCDD = Strings.Mid(X62, 4, 1);
			// A missing digit defaults to 2 here and for NCDC, and to 3 for NCDG and NCDS. Only
			// one character is read, so each count is a single digit.
			if (Operators.CompareString(textNCDD, "", true) == 0)
				textNCDD = "2";
			NCDD = Conversions.ToInteger(textNCDD); // NCDD = X62 0 ou 1 ou 2 ou 3
			var textNCDC = Strings.Mid(X63, 4, 1);
			if (Operators.CompareString(textNCDC, "", true) == 0)
				textNCDC = "2";
			NCDC = Conversions.ToInteger(textNCDC); // NCDC = X63 0 ou 1 ou 2 ou 3
			var textNCDG = Strings.Mid(X64, 4, 1);
			if (Operators.CompareString(textNCDG, "", true) == 0)
				textNCDG = "3";
			NCDG = Conversions.ToInteger(textNCDG); // NCDG = X64 0 ou 1 ou 2 ou 3
			var textNCDS = Strings.Mid(X65, 4, 1);
			if (Operators.CompareString(textNCDS, "", true) == 0)
				textNCDS = "3";
			NCDS = Conversions.ToInteger(textNCDS); // NCDS = X65 0 ou 1 ou 2 ou 3

			TXTRESPONSAVEL.Text = Strings.Mid(X71, 4);
			TXTTITULO.Text = Strings.Mid(X72, 4);
			// RECUPERA CREA E ART DO RESPONSAVEL
			if (Operators.CompareString(Strings.Mid(X73, 4, 4), "CFTA", true) == 0)
			{
				// CFTA PARA ART
				ComboBox2.Text = Strings.Mid(X73, 4, 4);
				// Position 8 onward is the number after the tag and "CFTA"; for example,
				// "xx-CFTA12345" leaves "12345". "CFTA" is tested before "CFT", which it begins
				// with, or the "A" would stay in the number. The combo box gets the letters as
				// written in the file, since the tests ignore case.
				X73 = Strings.Mid(X73, 8);
			}
			else if (Operators.CompareString(Strings.Mid(X73, 4, 3), "CFT", true) == 0)
			{
				// CFT PARA ART
				ComboBox2.Text = Strings.Mid(X73, 4, 3);
				X73 = Strings.Mid(X73, 7);
			}
			else if (Operators.CompareString(Strings.Mid(X73, 4, 3), "CRT", true) == 0)
			{
				// CRT PARA ART
				ComboBox2.Text = Strings.Mid(X73, 4, 3);
				X73 = Strings.Mid(X73, 7);
			}
			else if (Operators.CompareString(Strings.Mid(X73, 4, 3), "CAU", true) == 0)
			{
				// CAU PARA ART
				ComboBox2.Text = Strings.Mid(X73, 4, 3);
				X73 = Strings.Mid(X73, 7);
			}
			else if (Operators.CompareString(Strings.Mid(X73, 4, 3), "RRT", true) == 0)
			{
				// RRT PARA ART
				ComboBox2.Text = Strings.Mid(X73, 4, 3);
				X73 = Strings.Mid(X73, 7);
			}
			else
			{
				// Without a known prefix, the whole value is the number and the council is set to
				// "CREA".
				X73 = Strings.Mid(X73, 4);
				// OUTROS PARA CREA
				ComboBox2.Text = "CREA";
			}

			TXTCREA.Text = X73;
			TXTART.Text = Strings.Mid(X74, 4);
			ComboBox7.Text = XLDATUM[IDATUM];
			XDATUM = XLDATUM[IDATUM];
			// XLNCDA is read one position past NCDA, so NCDA 0 shows the entry at index 1; the
			// other four lists are indexed by the count itself.
			ComboBox11.Text = XLNCDA[NCDA + 1];
			ComboBox12.Text = XLNCDD[NCDD];
			ComboBox13.Text = XLNCDC[NCDC];
			ComboBox14.Text = XLNCDG[NCDG];
			ComboBox15.Text = XLNCDS[NCDS];
		}

		// FIM CORREÇÃO 22/02/2020
	}
}
