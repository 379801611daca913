/*
 * Sets up a GrxCAD form. Its constructor attaches Load and Resize handlers, creates a FORMBD
 * instance and sets PI. It allocates fixed-size string arrays, clears two flags, and takes the
 * active drawing and its editor before building the controls. Dispose frees the designer's
 * component container and then defers to the base form.
 */
namespace MEMORIALINCRA
{
  public partial class FormMEMORIALINCRA : System.Windows.Forms.Form
  {
    #region "Initialization"
    [System.Diagnostics.DebuggerNonUserCode]
    public FormMEMORIALINCRA()
    {
      // The handlers are attached before InitializeComponent, but Load itself only fires later,
      // when the form is first shown.
      this.Load += new System.EventHandler(FormMEMORIALINCRA_Load);
      this.Resize += new System.EventHandler(FormMEMORIALINCRA_Resize);
      FRM = new FORMBD();
      PI = 3.14159265358979;
      // Each array has a fixed length. The 100000-slot arrays accept indices 0 to 99999 and the
      // 10000-slot ones 0 to 9999, and a larger index throws IndexOutOfRangeException. Values,
      // numeric ones included, are held as strings.
      XVERTICE = new string[100000];
      XPONTO = new string[100000];
      XDISTANCIA = new string[100000];
      XAZIMUTE = new string[100000];
      XCOORDX = new string[100000];
      XCOORDY = new string[100000];
      XCOORDZ = new string[100000];
      XSGX = new string[100000];
      XSGY = new string[100000];
      XSGZ = new string[100000];
      XSITUACAO = new string[100000];
      XCONFRONTA = new string[100000];
      XFESCALA = new string[100000];
      XLATITUDE = new string[100000];
      XLONGITUDE = new string[100000];
      XRAIO = new string[100000];
      XCOMP = new string[100000];
      XHANDLE = new string[100000];
      XCOORDTLX = new string[10000];
      XCOORDTLY = new string[10000];
      XCOORDTLZ = new string[10000];
      XLATDEC = new string[10000];
      XLONDEC = new string[10000];
      XDISTUTM = new string[10000];
      XDISTTL = new string[10000];
      XAZMUTM = new string[10000];
      XAZMTL = new string[10000];
      XMETPOS = new string[10000];
      XTIPLIM = new string[10000];
      XCNS = new string[10000];
      XMATR = new string[10000];
      XDADOSPDF = new string[10000];
      XLPONTO = new string[5];
      XLSITUA = new string[6];
      XLCONFRO = new string[5];
      XLSITUAX = new string[6];
      XLCONFROX = new string[5];
      XLMC = new string[8];
      XLHE = new string[2];
      XLCC = new string[6];
      XLESC = new string[20];
      XLFOR = new string[10];
      XLDATUM = new string[4];
      XLNCDA = new string[6];
      XLNCDD = new string[5];
      XLNCDC = new string[13];
      XLNCDG = new string[13];
      XLNCDS = new string[5];
      XFLAGNORMAU = 0;
      XFLAGNORMAS = 0;

      // A drawing must be active when the form is built, because its Editor is read at once.
      doc = GrxCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
      ed = doc.Editor;
      this.InitializeComponent();
    }

    [System.Diagnostics.DebuggerNonUserCode]
    protected override void Dispose(bool Disposing)
    {
      // Components are released only on an explicit Dispose call, not on the finalizer path.
      if (Disposing)
      {
        if (components != null)
          components.Dispose();
      }
      base.Dispose(Disposing);
    }
    #endregion

  }
}
