/*
 * Converts a UTM easting and northing held in form fields into latitude and longitude, then stores
 * both as decimal degrees and as degree-minute-second text in other form fields. CONVERTE_UTMGEO
 * reads VUTMX, VUTMY, the decimal counts NCDC and NCDG, the ellipsoid index IDATUM, and the
 * meridian and hemisphere chosen in ComboBox4 and ComboBox3. It scales the coordinates by the
 * rectifying radius and strips a trigonometric series in the third flattening to get conformal
 * values. It then recovers the latitude tangent with seven Newton steps that call ATanH. Callers
 * read VLO, VLOD, VLODEC, VLOCM and the matching latitude fields only after it returns.
 */
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;
using System.Globalization;
using System.Windows.Forms;

namespace MEMORIALINCRA
{
    public partial class FormMEMORIALINCRA : System.Windows.Forms.Form
    {
        /// <summary>
        /// Has no parameters and no return value; all input comes from class fields and combo
        /// boxes, and every result is written back to fields, so its effect is only visible through
        /// those fields.
        /// </summary>
        private void CONVERTE_UTMGEO()
        {
            // PI is assigned here before use in the radian-to-degree steps further down, so that
            // conversion does not depend on any earlier value of the field.
            PI = 3.14159265358979d;
            double norte;
            // Each coordinate is parsed, formatted with NCDC decimals using en-US (period)
            // notation, and parsed again, which rounds it to NCDC places; for example
            // "712345.6789" with NCDC 2 becomes 712345.68. Conversion.Val stops at the first
            // character it cannot read, so unparsable text gives 0.
            double leste = Conversion.Val(Conversion.Val(VUTMX).ToString("F" + Conversions.ToString(NCDC), CultureInfo.CreateSpecificCulture("en-US")));
            norte = Conversion.Val(Conversion.Val(VUTMY).ToString("F" + Conversions.ToString(NCDC), CultureInfo.CreateSpecificCulture("en-US")));
            // The meridian text is rounded to a whole number, so fractional meridians are lost;
            // checked arithmetic throws on values outside the int range.
            int meridianoCentral = checked((int)Math.Round(Conversion.Val(ComboBox4.Text)));
            // Both operands are the literal "W", so the negation always runs and the meridian
            // becomes a west (negative) longitude, consistent with the fixed " W" suffix written
            // to VLO.
            if (Operators.CompareString("W", "W", TextCompare: true) == 0)
            {
                meridianoCentral = checked(meridianoCentral * -1);
            }

            // Only "N" or "S" (any case) set the hemisphere; any other text leaves 0, and 0
            // follows the southern path both for the northing and for the sign of the latitude.
            int hemisferio = 0;
            if (Operators.CompareString(ComboBox3.Text, "N", TextCompare: true) == 0)
            {
                hemisferio = 1;
            }

            if (Operators.CompareString(ComboBox3.Text, "S", TextCompare: true) == 0)
            {
                hemisferio = -1;
            }

            // Axes start at zero, so an IDATUM outside 0 to 3 leaves 0/0 in the eccentricity and
            // every result becomes NaN.
            double semiEixoMenor = 0.0;
            double semiEixoMaior = 0.0;
            if (IDATUM == 0)
            {
                semiEixoMaior = 6378160.0d;
                semiEixoMenor = 6356774.71919531d;
            }

            if (IDATUM == 1)
            {
                semiEixoMaior = 6378388.0d;
                semiEixoMenor = 6356911.94612795d;
            }

            if (IDATUM == 2)
            {
                semiEixoMaior = 6378137.0d;
                semiEixoMenor = 6356752.31424518d;
            }

            // Indices 2 and 3 share the semi-major axis and differ only in the
            // tenth-of-a-micrometre digits of the semi-minor axis.
            if (IDATUM == 3)
            {
                semiEixoMaior = 6378137.0d;
                semiEixoMenor = 6356752.31414036d;
            }

            // First eccentricity e = sqrt(1 - (b/a)^2); it feeds the Newton steps below and keeps
            // the ATanH argument under 1 in magnitude.
            double excentricidade = Math.Sqrt(1.0d - Math.Pow(semiEixoMenor / semiEixoMaior, 2.0d));
            // UTM scale factor on the central meridian and the 500 km false easting subtracted
            // from every easting.
            double k0 = 0.9996;
            double falsoLeste = 500000.0d;
            // Third flattening n = (a - b)/(a + b); for index 2 this is about 0.001679, so the
            // series terms of order n^6 and above are tiny.
            double achatamento = (semiEixoMaior - semiEixoMenor) / (semiEixoMaior + semiEixoMenor);

            // Calcula A1
            double raioRetificado = semiEixoMaior / (1.0d + achatamento) * (1.0d + 0.25d * Math.Pow(achatamento, 2.0d) + 0.015625d * Math.Pow(achatamento, 4.0d) + 0.00390625d * Math.Pow(achatamento, 6.0d) + 0.00152587890625d * Math.Pow(achatamento, 8.0d) + 0.0007476806640625d * Math.Pow(achatamento, 10.0d));

            // Calcula A2
            double coefA2 = 0.5d * achatamento - 0.6666666666666666d * Math.Pow(achatamento, 2.0d) + 0.3854166666666667d * Math.Pow(achatamento, 3.0d) - 0.002777777777777778d * Math.Pow(achatamento, 4.0d) - 0.158203125d * Math.Pow(achatamento, 5.0d) + 0.15905919312169312d * Math.Pow(achatamento, 6.0d) - 0.13967600343088624d * Math.Pow(achatamento, 7.0d) + 0.11728137696050643d * Math.Pow(achatamento, 8.0d) - 0.07564682993845204d * Math.Pow(achatamento, 9.0d) + 0.031220110524583594d * Math.Pow(achatamento, 10.0d);
            // Calcula A4
            double coefA4 = 0.020833333333333332d * Math.Pow(achatamento, 2.0d) + 0.06666666666666667d * Math.Pow(achatamento, 3.0d) - 0.3034722222222222d * Math.Pow(achatamento, 4.0d) + 0.4380952380952381d * Math.Pow(achatamento, 5.0d) - 0.2890188388723545d * Math.Pow(achatamento, 6.0d) + 0.04285796957671958d * Math.Pow(achatamento, 7.0d) + 0.07104472954787625d * Math.Pow(achatamento, 8.0d) - 0.0825257127682723d * Math.Pow(achatamento, 9.0d) + 0.10655334542825998d * Math.Pow(achatamento, 10.0d);
            // Calcula A6
            double coefA6 = 0.035416666666666666d * Math.Pow(achatamento, 3.0d) - 0.04404761904761905d * Math.Pow(achatamento, 4.0d) - 0.046651785714285715d * Math.Pow(achatamento, 5.0d) + 0.06138668430335097d * Math.Pow(achatamento, 6.0d) + 0.15952069210207231d * Math.Pow(achatamento, 7.0d) - 0.3639893916847042d * Math.Pow(achatamento, 8.0d) + 0.26628241074442655d * Math.Pow(achatamento, 9.0d) - 0.04074740799829801d * Math.Pow(achatamento, 10.0d);
            // Calcula A8
            double coefA8 = 0.02726314484126984d * Math.Pow(achatamento, 4.0d) - 0.021825396825396824d * Math.Pow(achatamento, 5.0d) - 0.11439745921516754d * Math.Pow(achatamento, 6.0d) + 0.1869933461600128d * Math.Pow(achatamento, 7.0d) + 0.042295589017865495d * Math.Pow(achatamento, 8.0d) - 0.24099671496199274d * Math.Pow(achatamento, 9.0d) - 0.017036401873367607d * Math.Pow(achatamento, 10.0d);
            // Calcula A10
            double coefA10 = 0.02841641865079365d * Math.Pow(achatamento, 5.0d) - 0.027268468414301746d * Math.Pow(achatamento, 6.0d) - 0.1253518412047058d * Math.Pow(achatamento, 7.0d) + 0.1838313515830877d * Math.Pow(achatamento, 8.0d) + 0.20204924280973116d * Math.Pow(achatamento, 9.0d) - 0.5153270518502853d * Math.Pow(achatamento, 10.0d);
            // Calcula A12
            double coefA12 = 0.03233083094085698d * Math.Pow(achatamento, 6.0d) - 0.031533210231126894d * Math.Pow(achatamento, 7.0d) - 0.17070029912733595d * Math.Pow(achatamento, 8.0d) + 0.2501531511367821d * Math.Pow(achatamento, 9.0d) + 0.3279611048084538d * Math.Pow(achatamento, 10.0d);
            // Calcula A14
            double coefA14 = 0.03973552796306703d * Math.Pow(achatamento, 7.0d) - 0.03993272440972094d * Math.Pow(achatamento, 8.0d) - 0.23917275861375797d * Math.Pow(achatamento, 9.0d) + 0.34215442318796035d * Math.Pow(achatamento, 10.0d);

            // csi and eta are the northing and the easting offset divided by k0 times the
            // rectifying radius, making them dimensionless.
            double csi;
            if (hemisferio == 1)
                csi = norte / (k0 * raioRetificado);
            else
            {
                // Southern northings are measured from a 10,000,000 m false northing, so the
                // distance to the equator is taken as 10,000,000 minus the northing.
                csi = (10000000.0d - norte) / (k0 * raioRetificado);
            }

            // Example: an easting of 600000 with index 2 gives 100000 / (0.9996 × about 6367449) ≈
            // 0.0157; an easting of exactly 500000 gives 0 and the point lies on the meridian.
            double eta = (leste - falsoLeste) / (k0 * raioRetificado);
            // Subtracts the seven even-order terms built from coefA2 to coefA14, pairing Math.Sin
            // with ModXSGL.Cosh here and Math.Cos with ModXSGL.Sinh for etaLinha; both use the
            // original csi and eta, not the updated values.
            double csiLinha = csi - (coefA2 * Math.Sin(2.0d * csi) * ModXSGL.Cosh(2.0d * eta) + coefA4 * Math.Sin(4.0d * csi) * ModXSGL.Cosh(4.0d * eta) + coefA6 * Math.Sin(6.0d * csi) * ModXSGL.Cosh(6.0d * eta) + coefA8 * Math.Sin(8.0d * csi) * ModXSGL.Cosh(8.0d * eta) + coefA10 * Math.Sin(10.0d * csi) * ModXSGL.Cosh(10.0d * eta) + coefA12 * Math.Sin(12.0d * csi) * ModXSGL.Cosh(12.0d * eta) + coefA14 * Math.Sin(14.0d * csi) * ModXSGL.Cosh(14.0d * eta));
            double etaLinha = eta - (coefA2 * Math.Cos(2.0d * csi) * ModXSGL.Sinh(2.0d * eta) + coefA4 * Math.Cos(4.0d * csi) * ModXSGL.Sinh(4.0d * eta) + coefA6 * Math.Cos(6.0d * csi) * ModXSGL.Sinh(6.0d * eta) + coefA8 * Math.Cos(8.0d * csi) * ModXSGL.Sinh(8.0d * eta) + coefA10 * Math.Cos(10.0d * csi) * ModXSGL.Sinh(10.0d * eta) + coefA12 * Math.Cos(12.0d * csi) * ModXSGL.Sinh(12.0d * eta) + coefA14 * Math.Cos(14.0d * csi) * ModXSGL.Sinh(14.0d * eta));
            // tauLinha is the tangent of the conformal latitude; a northing of 0 gives csi 0,
            // every sine term 0, and tauLinha 0, so the final latitude is exactly 0.
            double tauLinha = Math.Sin(csiLinha) / Math.Sqrt(Math.Pow(ModXSGL.Sinh(etaLinha), 2.0d) + Math.Pow(Math.Cos(csiLinha), 2.0d));
            // Math.Atan gives the longitude offset from the central meridian in radians within
            // ±90°, which covers offsets seen in UTM zones.
            double deltaLongitude = Math.Atan(ModXSGL.Sinh(etaLinha) / Math.Cos(csiLinha));

            // Seven Newton steps are written out in sequence with no convergence test, starting
            // from the conformal tangent; because e is small the start is already close and each
            // step refines it.
            double tau0 = tauLinha;
            // sigma = sinh(e·atanh(e·tau/sqrt(1+tau²))); the ATanH argument is always below e in
            // magnitude, so the logarithm stays finite.
            double sigma0 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau0 / Math.Sqrt(1.0d + Math.Pow(tau0, 2.0d))));
            // The function is zero when tau maps onto tauLinha through the conformal relation, so
            // its root is the tangent of the geodetic latitude.
            double funcao0 = tau0 * Math.Sqrt(1.0d + Math.Pow(sigma0, 2.0d)) - sigma0 * Math.Sqrt(1.0d + Math.Pow(tau0, 2.0d)) - tauLinha;
            // Derivative of that function with respect to tau; dividing the function by it gives
            // the Newton correction used on the next line.
            double derivada0 = (Math.Sqrt((1.0d + Math.Pow(sigma0, 2.0d)) * (1.0d + Math.Pow(tau0, 2.0d))) - sigma0 * tau0) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau0, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau0, 2.0d));
            double tau1 = tau0 - funcao0 / derivada0;
            double sigma1 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau1 / Math.Sqrt(1.0d + Math.Pow(tau1, 2.0d))));
            double funcao1 = tau1 * Math.Sqrt(1.0d + Math.Pow(sigma1, 2.0d)) - sigma1 * Math.Sqrt(1.0d + Math.Pow(tau1, 2.0d)) - tauLinha;
            double derivada1 = (Math.Sqrt((1.0d + Math.Pow(sigma1, 2.0d)) * (1.0d + Math.Pow(tau1, 2.0d))) - sigma1 * tau1) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau1, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau1, 2.0d));
            double tau2 = tau1 - funcao1 / derivada1;
            double sigma2 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau2 / Math.Sqrt(1.0d + Math.Pow(tau2, 2.0d))));
            double funcao2 = tau2 * Math.Sqrt(1.0d + Math.Pow(sigma2, 2.0d)) - sigma2 * Math.Sqrt(1.0d + Math.Pow(tau2, 2.0d)) - tauLinha;
            double derivada2 = (Math.Sqrt((1.0d + Math.Pow(sigma2, 2.0d)) * (1.0d + Math.Pow(tau2, 2.0d))) - sigma2 * tau2) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau2, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau2, 2.0d));
            double tau3 = tau2 - funcao2 / derivada2;
            double sigma3 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau3 / Math.Sqrt(1.0d + Math.Pow(tau3, 2.0d))));
            double funcao3 = tau3 * Math.Sqrt(1.0d + Math.Pow(sigma3, 2.0d)) - sigma3 * Math.Sqrt(1.0d + Math.Pow(tau3, 2.0d)) - tauLinha;
            double derivada3 = (Math.Sqrt((1.0d + Math.Pow(sigma3, 2.0d)) * (1.0d + Math.Pow(tau3, 2.0d))) - sigma3 * tau3) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau3, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau3, 2.0d));
            double tau4 = tau3 - funcao3 / derivada3;
            double sigma4 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau4 / Math.Sqrt(1.0d + Math.Pow(tau4, 2.0d))));
            double funcao4 = tau4 * Math.Sqrt(1.0d + Math.Pow(sigma4, 2.0d)) - sigma4 * Math.Sqrt(1.0d + Math.Pow(tau4, 2.0d)) - tauLinha;
            double derivada4 = (Math.Sqrt((1.0d + Math.Pow(sigma4, 2.0d)) * (1.0d + Math.Pow(tau4, 2.0d))) - sigma4 * tau4) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau4, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau4, 2.0d));
            double tau5 = tau4 - funcao4 / derivada4;
            double sigma5 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau5 / Math.Sqrt(1.0d + Math.Pow(tau5, 2.0d))));
            double funcao5 = tau5 * Math.Sqrt(1.0d + Math.Pow(sigma5, 2.0d)) - sigma5 * Math.Sqrt(1.0d + Math.Pow(tau5, 2.0d)) - tauLinha;
            double derivada5 = (Math.Sqrt((1.0d + Math.Pow(sigma5, 2.0d)) * (1.0d + Math.Pow(tau5, 2.0d))) - sigma5 * tau5) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau5, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau5, 2.0d));
            double tau6 = tau5 - funcao5 / derivada5;
            double sigma6 = ModXSGL.Sinh(excentricidade * ATanH(excentricidade * tau6 / Math.Sqrt(1.0d + Math.Pow(tau6, 2.0d))));
            double funcao6 = tau6 * Math.Sqrt(1.0d + Math.Pow(sigma6, 2.0d)) - sigma6 * Math.Sqrt(1.0d + Math.Pow(tau6, 2.0d)) - tauLinha;
            double derivada6 = (Math.Sqrt((1.0d + Math.Pow(sigma6, 2.0d)) * (1.0d + Math.Pow(tau6, 2.0d))) - sigma6 * tau6) * (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Sqrt(1.0d + Math.Pow(tau6, 2.0d)) / (1.0d + (1.0d - Math.Pow(excentricidade, 2.0d)) * Math.Pow(tau6, 2.0d));
            // tau7 is the final estimate; the fifth to seventh rounds of function and derivative
            // repeat the same formulas with their own variables.
            double tau7 = tau6 - funcao6 / derivada6;

            // Radians are turned into degrees with the PI value set at the start of the method.
            double deltaLongitudeGraus = deltaLongitude * 180.0d / PI;
            double latitudeGraus = Math.Atan(tau7) * 180.0d / PI;
            double latitudeAbs = Math.Abs(latitudeGraus);
            double latitude;
            // Math.Abs drops the sign of the computed latitude, and the hemisphere flag alone
            // decides it: positive only for "N".
            if (hemisferio == 1)
                latitude = latitudeAbs;
            else
            {
                latitude = latitudeAbs * -1.0d;
            }

            // Example: ComboBox4 "51" becomes -51 above, and an easting of 500000 gives a zero
            // offset, so the longitude is -51.0.
            double longitude = meridianoCentral + deltaLongitudeGraus;
            string sinal;
            // VLOD and VLOCM both receive the same signed decimal longitude; VLO and VLODEC
            // receive the text form.
            VLOD = longitude;
            double valor = longitude;
            // Conversion.Fix truncates toward zero and Math.Abs removes the sign, so -51.5 gives
            // degrees "51", minutes "30" (from -30) and seconds "00".
            string lonGraus = Conversions.ToString(Math.Abs(Conversion.Fix(valor)));
            string lonMinutos = Conversions.ToString(Math.Abs(Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)));
            string lonSegundos = "";
            // NCDG picks the seconds decimals from 0 to 12; any other value leaves the seconds
            // text empty, and the degree and minute parts are still written.
            if (NCDG == 0)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00");
            if (NCDG == 1)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0");
            if (NCDG == 2)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00");
            if (NCDG == 3)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000");
            if (NCDG == 4)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0000");
            if (NCDG == 5)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00000");
            if (NCDG == 6)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000000");
            if (NCDG == 7)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0000000");
            if (NCDG == 8)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00000000");
            if (NCDG == 9)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000000000");
            if (NCDG == 10)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0000000000");
            if (NCDG == 11)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00000000000");
            if (NCDG == 12)
                lonSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000000000000");
            // Every period in the seconds text becomes a comma, so seconds always show a comma
            // decimal separator.
            lonSegundos = Strings.Replace(lonSegundos, ".", ",", 1, -1, CompareMethod.Text);
            // VLO always ends in " W" and VLODEC always starts with "-", whatever the sign of the
            // longitude.
            VLO = lonGraus + "°" + lonMinutos + "'" + lonSegundos + "\" W";
            VLODEC = "-" + lonGraus + "°" + lonMinutos + "'" + lonSegundos + "\" ";
            VLOCM = longitude;
            VLAD = latitude;
            // valor is reused for the latitude, and the same truncate-and-scale steps produce its
            // degree, minute and second text.
            valor = latitude;
            string latGraus = Conversions.ToString(Math.Abs(Conversion.Fix(valor)));
            string latMinutos = Conversions.ToString(Math.Abs(Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)));
            string latSegundos = "";
            if (NCDG == 0)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00");
            if (NCDG == 1)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0");
            if (NCDG == 2)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00");
            if (NCDG == 3)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000");
            if (NCDG == 4)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0000");
            if (NCDG == 5)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00000");
            if (NCDG == 6)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000000");
            if (NCDG == 7)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0000000");
            if (NCDG == 8)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00000000");
            if (NCDG == 9)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000000000");
            if (NCDG == 10)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.0000000000");
            if (NCDG == 11)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.00000000000");
            if (NCDG == 12)
                latSegundos = Strings.Format(Math.Abs((valor - Conversion.Fix(valor)) * 60.0d - Conversion.Fix((valor - Conversion.Fix(valor)) * 60.0d)) * 60.0d, "00.000000000000");
            // Same period-to-comma swap as for longitude, applied to the latitude seconds.
            latSegundos = Strings.Replace(latSegundos, ".", ",", 1, -1, CompareMethod.Text);
            // The hemisphere suffix is the raw ComboBox3 text, so it shows whatever the user
            // entered there.
            VLA = latGraus + "°" + latMinutos + "'" + latSegundos + "\" " + ComboBox3.Text;
            sinal = "";
            // Unlike the longitude text, the minus sign here follows the actual latitude sign; for
            // example -23.25 gives "-23°15'00\" " in VLADEC.
            if (valor < 0.0d)
                sinal = "-";
            VLADEC = sinal + latGraus + "°" + latMinutos + "'" + latSegundos + "\" ";
            VLACM = latitude;
        }
        /// <summary>
        /// Inverse hyperbolic tangent computed as half the natural log of (1+x)/(1-x); it returns
        /// infinity at ±1 and NaN beyond, while CONVERTE_UTMGEO only passes values smaller than e
        /// in magnitude.
        /// </summary>
        public double ATanH(double value )
        {
            return System.Math.Log( ( 1.0 + value ) / ( 1.0 - value ) ) / 2.0;
        }
    }
}
