using System;
using System.Linq;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tests.CS
{
    // Handles a modal dialog that a command opens: the test acts on the form while ShowDialog runs, then it closes;
    // it fails if the form is never shown.
    public static class Host
    {
        public static void WithDialog<T>(Action start, Action<T> act) where T : Form
        {
            Exception failure = null;
            var shown = false;
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                var form = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible);
                if (form == null) return;
                timer.Stop();
                shown = true;
                try { act(form); } catch (Exception x) { failure = x; }
                if (form.Visible) form.Close();
            };
            timer.Start();
            try { start(); } finally { timer.Dispose(); }
            if (failure != null) throw new Exception("in the dialog: " + failure.Message, failure);
            if (!shown) throw new Exception(typeof(T).Name + " was not shown");
        }
    }
}
