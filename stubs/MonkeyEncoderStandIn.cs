// Stand-in for the Monkey's Audio encoder control, which can't be had here: Compress hands on to
// Debian's libjmac-java, whose "Progress: P (S seconds remaining)" lines become PercentDone and TimeLeft.
namespace ActiveXStandIn
{
    using System;
    using System.Globalization;
    using System.Runtime.InteropServices;
    using System.Text.RegularExpressions;
    using MAENCLib;

    [Guid("0D3F8C46-853F-11D5-A844-0080AE000001")]
    public class MonkeyEncoderStandIn : StandInComponent, _DMAEnc
    {
        public void Compress(string infile, string outfile, int mode)
        {
            string arguments = "-jar /usr/share/java/jmac.jar c" + mode / 1000 + " " + Quote(LocalPath(infile)) + " " + Quote(LocalPath(outfile));
            Start(() =>
            {
                RunTool("java", arguments, false, line =>
                {
                    Match progress = Regex.Match(line, @"^Progress: ([\d.]+) \(([\d.E-]+) seconds remaining\)");
                    if (progress.Success)
                    {
                        double percent = double.Parse(progress.Groups[1].Value, CultureInfo.InvariantCulture);
                        double time = double.Parse(progress.Groups[2].Value, CultureInfo.InvariantCulture);
                        Raise<_DMAEncEvents>(sink => sink.TimeLeft(time));
                        if (percent < 100)
                        {
                            Raise<_DMAEncEvents>(sink => sink.PercentDone(percent));
                        }
                    }
                });
                Raise<_DMAEncEvents>(sink => sink.PercentDone(100));
            });
        }

        public void Stop() => throw new NotSupportedException();

        /// <summary>
        /// An ActiveX control's stock AboutBox method shows the control's about dialog; this one
        /// shows no dialog and fails instead.
        /// </summary>
        public void AboutBox() => throw new NotSupportedException();
    }
}
