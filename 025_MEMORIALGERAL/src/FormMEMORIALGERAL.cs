/*
 * Fills the form's lookup arrays and binds most of them to combo boxes with default selections
 * when the form loads. The arrays cover point kinds, boundary situations, neighbour phrases,
 * datums, meridians, scales, paper formats, decimal-place options and memorial models. It then
 * calls SUB_MEMORIAL_LE_VAR and snapshots control geometry through RESIZEFORM. The selection
 * handlers read SelectedIndex and map it back into shared form fields, so each array's order must
 * match its combo's item order. Several handlers then redraw the point list and perimeter through
 * LBPONTOS_ATUALIZA and SUB_PERIMETRO.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace MEMORIALGERAL
{
	public partial class FormMEMORIALGERAL : Form
	{
		/// <summary>
		/// Every array is filled before the AddRange call that binds it. SUB_MEMORIAL_LE_VAR,
		/// FLAGOK and RESIZEFORM run only after all defaults are in place.
		/// </summary>
		private void FormMEMORIALGERAL_Load(object sender, EventArgs e)
		{
			XFLAGVERIFICA = true;

			// Only the first character of each entry is used: ComboBox1_TextChanged takes it as
			// the prefix of the point name, so the index order here must match ComboBox1's items.
			XLPONTO[0] = "M-Marco";
			XLPONTO[1] = "P-Ponto";
			XLPONTO[2] = "V-Vertice";
			XLPONTO[3] = "O-Paralelo";
			XLPONTO[4] = "R-Registro";

			situationNames[0] = "Estrada";
			situationNames[1] = "Corrego";
			situationNames[2] = "Fazenda";
			situationNames[3] = "Propriedade";
			situationNames[4] = "Propriedade e Propriedade";
			situationNames[5] = "Outros";
			//           : 1234567890123456789012345678901234567890123456789012345678901234567890
			situationTexts[0] = " no limite da faixa de domínio da Estrada XXXX, que liga XXXX e YYYYY ";
			situationTexts[1] = " na margem esquerda do Córrego XXXX ";
			situationTexts[2] = " na divisa da Fazenda XXXX, código do imovel ZZZ ";
			situationTexts[3] = " nos limites da propriedade de FULANOXXXX  ";
			situationTexts[4] = " nos limites da propriedade de FULANOXXXX e nos limites da propriedade de CICRANOYYYY ";
			situationTexts[5] = " na XXXXXXX ";

			XLCONFRO[0] = "Estrada";
			XLCONFRO[1] = "Corrego";
			XLCONFRO[2] = "Fazenda";
			XLCONFRO[3] = "Propriedade";
			XLCONFRO[4] = "Outros";
			//            : 12345678901234567890123456789012345678901234567890123456789012345678901234567890
			XLCONFROX[0] = " pelo limite da faixa de domínio da Estrada XXXX ";
			XLCONFROX[1] = " pelo referido córrego a montante ";
			XLCONFROX[2] = " confrontando com a Fazenda XXXX ";
			XLCONFROX[3] = " confrontando com a propriedade de FULANOXXX ";
			XLCONFROX[4] = " confrontando com XXXXXXX ";

			XLDATUM[0] = "SAD-69";
			XLDATUM[1] = "Córrego Alegre";
			XLDATUM[2] = "WGS-84";
			XLDATUM[3] = "SIRGAS2000";
			// Index 3 selects SIRGAS2000. XDATUM and IDATUM are both set here and are rewritten
			// together in ComboBox7_SelectedIndexChanged, so XDATUM always equals XLDATUM[IDATUM]
			// after either path.
			IDATUM = 3;
			ComboBox7.Items.AddRange(XLDATUM);
			ComboBox7.Text = XLDATUM[IDATUM];
			XDATUM = XLDATUM[IDATUM];

			// Meridian codes are kept as strings, so the default "51" is set as combo text rather
			// than as a number.
			meridianCodes[0] = "33";
			meridianCodes[1] = "39";
			meridianCodes[2] = "45";
			meridianCodes[3] = "51";
			meridianCodes[4] = "57";
			meridianCodes[5] = "63";
			meridianCodes[6] = "69";
			meridianCodes[7] = "75";
			ComboBox4.Items.AddRange(meridianCodes);
			ComboBox4.Text = "51";

			ComboBox3.Text = "S";
			// Scale denominators ascend from 100 to 100000; the default "2000" is entry 8.
			XLESC[0] = "100";
			XLESC[1] = "125";
			XLESC[2] = "200";
			XLESC[3] = "250";
			XLESC[4] = "500";
			XLESC[5] = "750";
			XLESC[6] = "1000";
			XLESC[7] = "1250";
			XLESC[8] = "2000";
			XLESC[9] = "2500";
			XLESC[10] = "5000";
			XLESC[11] = "7500";
			XLESC[12] = "10000";
			XLESC[13] = "12500";
			XLESC[14] = "15000";
			XLESC[15] = "20000";
			XLESC[16] = "25000";
			XLESC[17] = "50000";
			XLESC[18] = "75000";
			XLESC[19] = "100000";
			ComboBox5.Items.AddRange(XLESC);
			ComboBox5.Text = "2000";
			paperFormats[0] = "A0";
			paperFormats[1] = "A1";
			paperFormats[2] = "A1-SC";
			paperFormats[3] = "A2";
			paperFormats[4] = "A3";
			paperFormats[5] = "A4";
			ComboBox6.Items.AddRange(paperFormats);
			ComboBox6.Text = "A0";

			// The list starts at "-1" so that ComboBox11's handler can use SelectedIndex - 1:
			// index 0 gives -1, and the default "0" at index 1 gives 0.
			decimalsAzimuthOptions[0] = "-1";
			decimalsAzimuthOptions[1] = "0";
			decimalsAzimuthOptions[2] = "1";
			decimalsAzimuthOptions[3] = "2";
			decimalsAzimuthOptions[4] = "3";
			decimalsAzimuthOptions[5] = "4";
			ComboBox11.Items.AddRange(decimalsAzimuthOptions);
			ComboBox11.Text = "0";
			// In this list and the two that follow, each value equals its index, so their handlers
			// store SelectedIndex directly: "3" is at index 3.
			decimalsDistanceOptions[0] = "0";
			decimalsDistanceOptions[1] = "1";
			decimalsDistanceOptions[2] = "2";
			decimalsDistanceOptions[3] = "3";
			decimalsDistanceOptions[4] = "4";
			ComboBox8.Items.AddRange(decimalsDistanceOptions);
			ComboBox8.Text = "3";
			decimalsCoordinateOptions[0] = "0";
			decimalsCoordinateOptions[1] = "1";
			decimalsCoordinateOptions[2] = "2";
			decimalsCoordinateOptions[3] = "3";
			decimalsCoordinateOptions[4] = "4";
			decimalsCoordinateOptions[5] = "5";
			decimalsCoordinateOptions[6] = "6";
			ComboBox9.Items.AddRange(decimalsCoordinateOptions);
			ComboBox9.Text = "3";
			decimalsGeographicOptions[0] = "0";
			decimalsGeographicOptions[1] = "1";
			decimalsGeographicOptions[2] = "2";
			decimalsGeographicOptions[3] = "3";
			decimalsGeographicOptions[4] = "4";
			decimalsGeographicOptions[5] = "5";
			decimalsGeographicOptions[6] = "6";
			ComboBox14.Items.AddRange(decimalsGeographicOptions);
			ComboBox14.Text = "0";
			// Each model is a fixed-width code, a dash and the column layout it produces; index 0
			// is the user-defined model and the last entry is the catch-all.
			memorialModels[0] = "USUARIO-MOD -<Modelo Definido e Selecionado pelo Usuario>";
			memorialModels[1] = "NBR-17047   -Vertice/Latitude/Longitude/Confrontante/Distancia/Complemento";
			memorialModels[2] = "GERAL-1     -Confrontante/Azimute/Distancia/Ponto/UTM N,E";
			memorialModels[3] = "GERAL-2     -Confrontante/Azimute/Distancia/Marco";
			memorialModels[4] = "GERAL-3     -Confrontante/Azimute/Distancia/Ponto/UTM N,E";
			memorialModels[5] = "GERAL-4     -Azimute/Distancia/Quadrante/Confrontante/Vertice/UTM N,E";
			memorialModels[6] = "GERAL-5     -Confrontante/Distancia/Ponto/UTM N,E";
			memorialModels[7] = "GERAL-6     -Confrontante/Azimute/Distancia/Vertice/TPL Y,X";
			memorialModels[8] = "GERAL-7     -Vertice/UTM:N,E/GEO:LON,LAT/Azimute/Rumo/Distancia/Confrontante";
			memorialModels[9] = "GERAL-8     -Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[10] = "GERAL-RS    -Deflexão/Azimute/Distancia/Ponto/Confrontante/UTM N,E";
			memorialModels[11] = "GERAL-SC    -NBR-17047 + DESCRITIVO";
			memorialModels[12] = "GERAL-TM-POA-Confrontante/Distancia/Azimute/Vertice/UTM N,E";
			memorialModels[13] = "ANEEL-DUP   -Vertice/UTM N,E/Confrontante/Azimute/Distancia";
			memorialModels[14] = "CARTORIO-BA1-Limites,Confrontante/Quadrante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[15] = "CARTORIO-BA2-Confrontante/Azimute/Distancia/Vertice/UTM:E,N";
			memorialModels[16] = "CARTORIO-CE -Limites,Confrontante/Azimute/Distancia/Marco/UTM:E,N";
			memorialModels[17] = "CARTORIO-MA -Limites,Confrontante/Azimute/Distancia/Marco/UTM:E,N";
			memorialModels[18] = "CARTORIO-MG -Confrontante/Quadrante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[19] = "CARTORIO-PA -Limites,Confrontante/Azimute/Distancia/Marco/UTM:E,N";
			memorialModels[20] = "CARTORIO-PI -Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[21] = "CARTORIO-SC1-Limites,Confrontante/Distancia/Vertice/UTM:N,E";
			memorialModels[22] = "CARTORIO-SC2-Azimute/Distancia/Vertice/UTM:N,E/GEO:LAT,LON/Confrontante";
			memorialModels[23] = "CARTORIO-SP1-Confrontante/Azimute/Distancia/Vertice/GEO:LON,LAT";
			memorialModels[24] = "CARTORIO-SP2-Confrontante/Distancia/Azimute/Vertice/UTM:N,E/GEO:LAT,LON";
			memorialModels[25] = "CARTORIO-SP3-Deflexão/Confrontante/Distancia/Azimute/Marco/UTM:N,E/GEO:LAT,LON";
			memorialModels[26] = "CARTORIO-SP4-Azimute/Distancia/Confrontante/Ponto/UTM N,E";
			memorialModels[27] = "CARTORIO-RN -Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[28] = "CARTORIO-RO -Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[29] = "DER-PR      -Rumo/Distancia/Marco/Confrontante";
			memorialModels[30] = "DNIT        -Confrontante/Azimute/Distancia/Vertice/UTM;N,E";
			memorialModels[31] = "DNIT-BA     -Limites,Confrontante/Quadrante/Azimute/Distancia/Ponto/UTM:N,E";
			memorialModels[32] = "LT-COELBA   -Limites,Confrontante/Azimute/Distancia/Ponto/UTM:E,N";
			memorialModels[33] = "SIMPLES-1   -Azimute/Distancia/Vertice/...Confrontantes";
			memorialModels[34] = "SIMPLES-2   -Azimute/Distancia/Vertice/...Confrontantes/...Declaração Limites";
			memorialModels[35] = "SIMPLES-3   -Azimute/Distancia/Confrontante/Ponto";
			memorialModels[36] = "SIMPLES-DF  -Azimute/Distancia(Kr)/Vertice/UTM:N,E";
			memorialModels[37] = "SIMPLES-MG  -+Confrontante/Azimute/Distancia/Vertice/UTM:N,E";
			memorialModels[38] = "SIMPLES-PB  -Vertice/UTM N,E/Confrontante/Azimute/Distancia";
			memorialModels[39] = "SIMPLES-SC1 -Vertice/Azimute/Angulo Interno/Distancia/Confrontante";
			memorialModels[40] = "SIMPLES-SC2 -Angulo Interno/Azimute/Distancia/Confrontante/Ponto/UTM:E,N";
			memorialModels[41] = "SIMPLES-SC3 -Angulo Interno/Azimute/Distancia/Confrontante/Ponto/UTM:E,N/...Anuências";
			memorialModels[42] = "SIMPLES-SC4 -Angulo Interno/Confrontante/Distancia/Ponto/UTM:E,N";
			memorialModels[43] = "SIMPLES-SC5 -Vertice/GEO:LON,LAT/Azimute/Angulo Interno/Distancia/Confrontante";
			memorialModels[44] = "SIMPLES-SE  -Deflexão/Ponto/Azimute/Distancia/Confrontante";
			memorialModels[45] = "SIMPLES-SP1 -Rumo/Distancia/Marco/Confrontante";
			memorialModels[46] = "SIMPLES-SP2 -Azimute/Distancia/Vertice/Confrontante";
			memorialModels[47] = "SIMPLES-SP3A-Deflexão/Azimute/Distancia/Ponto/UTM:N,E/Confrontante";
			memorialModels[48] = "SIMPLES-SP3B-Deflexão/Azimute/Distancia/Ponto/Confrontante";
			memorialModels[49] = "SIMPLES-SP4A-Deflexão/Angulo interno/Distancia/Ponto/UTM:N,E/Confrontante";
			memorialModels[50] = "SIMPLES-SP4B-Deflexão/Angulo interno/Distancia/Ponto/Confrontante";
			memorialModels[51] = "SIMPLES-SP5 -Deflexão/Confrontante/Azimute/Distancia/Vertice/UTM N,E";
			memorialModels[52] = "SIMPLES-RO  -Limites,Azimute/Distancia/Confrontante/Marco";
			memorialModels[53] = "SIMPLES-RS1 -Limites,Vertice/Confrontante/Extensão/Angulo interno";
			memorialModels[54] = "SIMPLES-RS2 -Deflexão/Angulo interno/Distancia/Confrontante/Ponto";
			memorialModels[55] = "SIMPLES-RS3 -Vertice/UTM:N,E/Azimute/Angulo Interno/Distancia/Confrontante";
			memorialModels[56] = "SIMPLES-AM1 -Limites,Azimute/Distancia/Confrontante/Vertice/UTM:N,E";
			memorialModels[57] = "SIMPLES-AM2 -Limite/Confrontante/PontoP/RTM:N,E/Azimute/Distancia//PontoC";
			memorialModels[58] = "TABULAR-GEO -Vertice/Geografica:LON,LAT/Azimute/Distancia/Confrontante";
			memorialModels[59] = "TABULAR-UTM -Vertice/UTM:N,E/Azimute/Distancia/Confrontante";
			memorialModels[60] = "TABULAR-AM  -Vertices/Distancia/Azimute/MC/UTM:E,N/Confrontante";
			memorialModels[61] = "MEMO-2E     -Vertice/UTM N,E/Azimute/Distancia/Confrontante";
			memorialModels[62] = "*OUTROS*";

			ComboBox10.Items.AddRange(memorialModels);
			// "GERAL" matches no item exactly, because every GERAL entry carries a suffix.
			ComboBox10.Text = "GERAL";
			// Operators.CompareString treats null as an empty string, so a null or empty text
			// restores the default in each of these three checks.
			if (Operators.CompareString(ComboBox5.Text, "", false) == 0)
				ComboBox5.Text = "2000";
			if (Operators.CompareString(ComboBox6.Text, "", false) == 0)
				ComboBox6.Text = "A0";
			if (Operators.CompareString(ComboBox10.Text, "", false) == 0)
				ComboBox10.Text = "GERAL";
			// Clearing first keeps a repeated load from duplicating the font entries; fontName is
			// set as text and need not be one of the listed fonts.
			ComboBox12.Items.Clear();
			ComboBox12.Items.Add("Arial");
			ComboBox12.Items.Add("Arial Narrow");
			ComboBox12.Items.Add("Cambria");
			ComboBox12.Items.Add("Courier New");
			ComboBox12.Items.Add("Times New Roman");
			ComboBox12.Items.Add("Lucida Sans");
			ComboBox12.Items.Add("Romans");
			ComboBox12.Text = fontName;
			VIXTIPO = 0;
			// Runs after every default is set, so anything it assigns to these controls takes
			// precedence over the defaults.
			SUB_MEMORIAL_LE_VAR();
			ModMEMORIALGERAL.FLAGOK = true;
			SetForegroundWindow(Handle);
			// Called last so the snapshot records control bounds after all load-time setup.
			this.RESIZEFORM();
		}

		/// <summary>
		/// Records the bounds of each direct child control, plus the form's own bounds, into
		/// CtrlPos. Controls is not recursive, so nested controls are not captured. The array has
		/// Controls.Count + 1 slots; the extra last slot holds the form's Left, Top, Width and
		/// Height, and its Contrl stays unset. Example: with 40 controls, slots 0 to 39 hold the
		/// controls and slot 40 holds the form.
		/// </summary>
		public void RESIZEFORM()
		{
			CtrlPos = new ControlPlaces[Controls.Count + 1];
			int c = 0;
			foreach (Control ctrl in Controls)              // Saves control positions
			{
				CtrlPos[c].Contrl = ctrl;
				CtrlPos[c].Left = ctrl.Left;
				CtrlPos[c].Top = ctrl.Top;
				CtrlPos[c].Width = ctrl.Width;
				CtrlPos[c].Height = ctrl.Height;
				// A checked increment makes an overflow throw instead of wrapping the index.
				c = checked(c + 1);
			}
			// UBound returns Controls.Count here, the slot left free by the loop.
			CtrlPos[Information.UBound(CtrlPos)].Left = Left;
			CtrlPos[Information.UBound(CtrlPos)].Top = Top;
			CtrlPos[Information.UBound(CtrlPos)].Width = Width;
			CtrlPos[Information.UBound(CtrlPos)].Height = Height;
		}

		/// <summary>
		/// Replaces the first character of the current point name with the letter of the chosen
		/// point kind. Example: "P12" with "V-Vertice" selected becomes "V12"; Strings.Mid(text, 2)
		/// yields "" for a text shorter than two characters, so an empty name becomes just the
		/// letter. The first and last entries of XPONTO are mirrored, so editing either end of the
		/// closed point list updates the other before the list is redrawn.
		/// </summary>
		private void ComboBox1_TextChanged(object eventSender, EventArgs eventArgs)
		{
			int IND = ComboBox1.SelectedIndex;
			string LETRA = Strings.Mid(XLPONTO[IND], 1, 1);
			TXTPONTO.Text = LETRA + Strings.Mid(TXTPONTO.Text, 2);
			XPONTO[currentPointIndex] = TXTPONTO.Text;
			if (currentPointIndex == 0)
				XPONTO[pointCount - 1] = XPONTO[currentPointIndex];
			if (currentPointIndex == pointCount - 1)
				XPONTO[0] = XPONTO[currentPointIndex];
			LBPONTOS_ATUALIZA();
		}

		/// <summary>
		/// Overwrites whatever is in TXTSITUACAO with the template for the chosen situation.
		/// </summary>
		private void ComboBox2_TextChanged(object eventSender, EventArgs eventArgs)
		{
			int IND = ComboBox2.SelectedIndex;
			TXTSITUACAO.Text = situationTexts[IND];
		}

		private void ComboBox3_SelectedIndexChanged(object sender, EventArgs e)
		{
			int IND = ComboBox3.SelectedIndex;
		}

		/// <summary>
		/// Keeps the datum name and its index in step for the rest of the form.
		/// </summary>
		private void ComboBox7_SelectedIndexChanged(object sender, EventArgs e)
		{
			int IND = ComboBox7.SelectedIndex;
			XDATUM = XLDATUM[IND];
			IDATUM = IND;
		}

		/// <summary>
		/// The -1 offset turns the option at index 0 into -1, and index 3 into 2. Azimuths appear
		/// in both the point list and the perimeter, so both are recomputed.
		/// </summary>
		private void ComboBox11_SelectedIndexChanged(object sender, EventArgs e)
		{
			decimalsAzimuth = ComboBox11.SelectedIndex - 1;
			LBPONTOS_ATUALIZA();
			SUB_PERIMETRO();
		}

		/// <summary>
		/// Distances appear in the point list and in the perimeter total, so both are redrawn with
		/// the new precision.
		/// </summary>
		private void ComboBox8_SelectedIndexChanged(object sender, EventArgs e)
		{
			decimalsDistance = ComboBox8.SelectedIndex;
			LBPONTOS_ATUALIZA();
			SUB_PERIMETRO();
		}

		/// <summary>
		/// Coordinate precision affects only the point list, so the perimeter is not recomputed
		/// here.
		/// </summary>
		private void ComboBox9_SelectedIndexChanged(object sender, EventArgs e)
		{
			decimalsCoordinates = ComboBox9.SelectedIndex;
			LBPONTOS_ATUALIZA();
		}

		/// <summary>
		/// Only stores the precision; nothing is redrawn, so it takes effect the next time
		/// geographic values are formatted.
		/// </summary>
		private void ComboBox14_SelectedIndexChanged(object sender, EventArgs e)
		{
			decimalsGeographic = ComboBox14.SelectedIndex;
		}
	}
}
