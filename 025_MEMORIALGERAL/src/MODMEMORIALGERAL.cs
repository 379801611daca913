/*
 * A Visual Basic style module of shared static fields that hold process-wide state: registry paths
 * and keys, status values, the current user input and numbered text slots. The form writes
 * UserInput from its TXT11 text box on each text change, so this module passes data between the
 * form and any code that reads these fields. Two helpers turn numbers into text with grouping and
 * a chosen number of decimals, using Brazilian Portuguese separators.
 */
#pragma warning disable 1591

namespace MEMORIALGERAL
{
   /// <summary>
   /// The StandardModule attribute gives this class Visual Basic module semantics, so Visual Basic
   /// callers can use its members without naming the class.
   /// </summary>
   [global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
   internal sealed class ModMEMORIALGERAL
   {
      public static short Index;

      public static Microsoft.Win32.RegistryKey K_MICREG;

      public static Microsoft.Win32.RegistryKey K_MGEREG;

      public static bool FLAGOK;

      public static string IdeName;

      public static string IdeVersion;

      public static string DriverPath;

      public static string DriverType;

      public static string IdeLicense;

      public static short VIXTIPO;

      /// <summary>
      /// FormMEMORIALGERAL.TXT11_TextChanged overwrites this on every edit, so it always mirrors
      /// the box's latest full text rather than adding to it.
      /// </summary>
      public static string UserInput;

      public static string MemorialFile;

      public static string MemorialFileType;

      public static short VIXMEARQT;
      public static string NOMEARQ;
      /// <summary>
      /// These slots, and every other string field here without an initializer, start as null until
      /// code assigns them, so readers must allow for null.
      /// </summary>
      public static string ValueSlot01;

      public static string ValueSlot02;

      public static string ValueSlot03;

      public static string ValueSlot04;

      public static string ValueSlot05;

      public static string ValueSlot06;

      public static string ValueSlot07;

      public static string ValueSlot08;

      public static string ValueSlot09;

      public static string ValueSlot10;

      public static string ValueSlot11;

      public static string ValueSlot12;

      public static string ValueSlot13;

      public static string ValueSlot14;

      public static string ValueSlot15;

      public static string ValueSlot16;

      public static string ValueSlot17;

      public static string ValueSlot18;

      public static string ValueSlot19;

      public static string ValueSlot20;

      public static string ValueSlot21;

      public static string ValueSlot22;

      public static string ValueSlot23;

      public static string ValueSlot23A;

      public static string ValueSlot23B;

      public static string ValueSlot24;

      public static string ValueSlot25;

      public static string ValueSlot26;

      public static string ValueSlot27;

      public static string ValueSlot28;

      public static string ValueSlot29;

      public static string ValueSlot30;

      public static string ValueSlot31;

      public static string ValueSlot32;

      public static string ValueSlot33;

      public static string ValueSlot34;

      public static string ValueSlot35;

      public static string ValueSlot36;

      public static string ValueSlot37;

      public static string ValueSlot38;

      public static string ValueSlot39;

      public static string ValueSlot40;

      public static string ValueSlot41;

      public static string ValueSlot42;

      public static string ValueSlot43;

      public static string ValueSlot44;

      public static string ValueSlot45;

      public static string ValueSlot46;

      public static string ValueSlot47;

      public static string ValueSlot48;

      public static string ValueSlot49;

      public static string ValueSlot50;

      public static string ValueSlot51;

      public static string ValueSlot52;

      public static string ValueSlot53;

      public static string ValueSlot54;

      public static string ValueSlot55;

      public static string ValueSlot56;

      public static string ValueSlot57;

      public static string ValueSlot58;

      public static string ValueSlot59;

      public static string ValueSlot60;

      public static string ValueSlot61;

      public static string ValueSlot62;

      public static string ValueSlot63;

      public static string ValueSlot64;

      public static string ValueSlot65;

      public static string ValueSlot66;

      public static string ValueSlot67;

      public static string ValueSlot68;

      public static string ValueSlot69;

      public static string ValueSlot70;

      public static string ValueSlot71;

      public static string ValueSlot72;

      public static string ValueSlot73;

      public static string ValueSlot74;

      public static string ValueSlot75;

      public static string ValueSlot76;

      public static string ValueSlot77;

      public static string ValueSlot78;

      public static string ValueSlot79;

      public static string ValueSlot80;

      public static string ValueSlot81;

      public static string ValueSlot82;

      public static string ValueSlot83;

      public static string ValueSlot84;

      public static string ValueSlot85;

      public static string ValueSlot86;

      public static string ValueSlot87;

      public static string ValueSlot88;

      public static string ValueSlot89;

      public static string ValueSlot90;

      public static string Driver;

      public static string XMODDOC;

      public static string SheetModule;

      public static string LINHA;

      public static int XRETCOD;

      /// <summary>
      /// MGEREG is MICREG with one more segment, so its key sits under MICREG's key in the registry
      /// tree.
      /// </summary>
      public static string MICREG = "Software\\Valnero";

      public static string MGEREG = "Software\\Valnero\\MEMORIALGERAL";

      /// <summary>
      /// The "N" format with DD as its precision adds group separators and exactly DD decimals, and
      /// pt-BR uses '.' for groups and ',' for decimals. For example, CONVNUMMIL(1234567.891, 2)
      /// returns "1.234.567,89" and CONVNUMMIL(1234.5, 2) returns "1.234,50".
      /// </summary>
      public static string CONVNUMMIL(double VV, int DD)
      {
         return VV.ToString("N" + global::Microsoft.VisualBasic.CompilerServices.Conversions.ToString(DD), global::System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"));
      }

      /// <summary>
      /// Val reads the leading number of VV with '.' as the decimal point and stops at the first
      /// character it cannot parse. An empty or non-numeric string gives 0, so this returns "0,00"
      /// for DD=2. Text already in pt-BR form parses differently: "1.234,50" gives 1.234 and
      /// formats as "1,23" for DD=2. For example, CONVSTRMIL("1234.5", 2) returns "1.234,50".
      /// </summary>
      public static string CONVSTRMIL(string VV, int DD)
      {
         return global::Microsoft.VisualBasic.Conversion.Val(VV).ToString("N" + global::Microsoft.VisualBasic.CompilerServices.Conversions.ToString(DD), global::System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"));
      }
   }
}
#pragma warning restore 1591
