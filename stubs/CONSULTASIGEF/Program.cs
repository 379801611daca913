// Stand-in for CONSULTASIGEF.EXE, the outside program 022_MEMORIALINCRA runs from XDRV\SIGEF to sign in to
// gov.br and download a SIGEF parcel as <code>-informa/-vertices/-limites.csv. The sign-in service can't
// be had here: it always refuses and writes no CSV.
using System;

static class Program
{
    static int Main(string[] args)
    {
        Console.Error.WriteLine("CONSULTASIGEF: gov.br sign-in refused, parcel " + (args.Length > 0 ? args[0] : "") + " not downloaded");
        return 1;
    }
}
