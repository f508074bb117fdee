// Stand-in for the WAV normaliser control, which can't be had here: Normalize hands on to Debian's
// sox, which writes the WAV with its peak at the given percent of full scale, clipped at full scale.
namespace ActiveXStandIn
{
    using System;
    using System.Globalization;
    using System.Runtime.InteropServices;
    using DGPNORMLib;

    [Guid("6701F566-8C33-11D5-A844-0080AE000001")]
    public class NormaliserStandIn : StandInComponent, _DDGPNorm
    {
        public void Normalize(string infile, string outfile, int percent)
        {
            string arguments = "-t wav " + Quote(LocalPath(infile)) + " -t wav " + Quote(LocalPath(outfile))
                + " gain -n vol " + (percent / 100.0).ToString(CultureInfo.InvariantCulture);
            Start(() =>
            {
                RunTool("sox", arguments, true, line => { });
                Raise<_DDGPNormEvents>(sink => sink.PercentDone(100));
            });
        }

        public void AboutBox() => throw new NotSupportedException();
    }
}
