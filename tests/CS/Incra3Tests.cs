using System;
using System.IO;
using System.Net;
using System.Diagnostics;
using Xunit;

namespace Tests.CS
{
    // CONSULTAINCRA run as 022 runs it (its Program.Main in a process of its own), against the servers stand-in
    // that its config (the host's App.config, copied by the test project) points apiUrl at.
    public class Incra3Tests
    {
        private const string Servers = "http://127.0.0.1:8642/";
        private const string Parcel = "vertice;lat;lon\nP1;-23.5;-46.6\n";
        private readonly WebClient web = new WebClient();
        private readonly string number = Guid.NewGuid().ToString("N");

        private static readonly string Exe = typeof(Incra3.ApiResponse).Assembly.Location;
        private string Csv => Path.Combine(Path.GetDirectoryName(Exe), number + ".csv");

        private void Consulta()
        {
            using (var p = Process.Start(new ProcessStartInfo("mono", "\"" + Exe + "\" " + number) { UseShellExecute = false }))
                p.WaitForExit();
        }

        public Incra3Tests() => web.UploadString(Servers + "_test/incra/" + number, Parcel);

        [Fact]
        public void Unpaid_query_writes_no_file()
        {
            Consulta();
            Assert.False(File.Exists(Csv));
        }

        [Fact]
        public void Paid_query_writes_the_parcel_csv_beside_the_program()
        {
            web.UploadString(Servers + "_test/paid/incra", "");
            try { Consulta(); }
            finally { web.UploadString(Servers + "_test/paid/incra", "DELETE", ""); }
            Assert.Equal(Parcel, File.ReadAllText(Csv));
            File.Delete(Csv);
        }
    }
}
