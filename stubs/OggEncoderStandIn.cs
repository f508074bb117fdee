// Stand-in for the Ogg encoder control, which can't be had here: Encode hands its properties on to
// Debian's oggenc (vorbis-tools) and reports oggenc's progress.
namespace ActiveXStandIn
{
    using System;
    using System.Runtime.InteropServices;
    using System.Text.RegularExpressions;
    using OGGENCLib;

    [Guid("6A6A2506-6F47-11D5-A845-444553540000")]
    public class OggEncoderStandIn : StandInComponent, _DOggEnc
    {
        public string openfilename { get; set; } = "";
        public string savefilename { get; set; } = "";
        public string Album { get; set; } = "";
        public string Artist { get; set; } = "";
        public string Title { get; set; } = "";
        public string Comment { get; set; } = "";
        public int tracknumber { get; set; }

        /// <summary>
        /// In bits per second; oggenc takes kbit/s.
        /// </summary>
        public int bitrate { get; set; }

        public void Encode()
        {
            string arguments = "-b " + bitrate / 1000 + " -t " + Quote(Title) + " -a " + Quote(Artist) + " -l " + Quote(Album)
                + (Comment == "" ? "" : " -c " + Quote("COMMENT=" + Comment))
                + (tracknumber == 0 ? "" : " -N " + tracknumber)
                + " -o " + Quote(LocalPath(savefilename)) + " " + Quote(LocalPath(openfilename));
            Start(() =>
            {
                RunTool("oggenc", arguments, true, line =>
                {
                    Match progress = Regex.Match(line, @"\[\s*(\d+)\.\d%\]");
                    if (progress.Success && progress.Groups[1].Value != "100")
                    {
                        int percent = int.Parse(progress.Groups[1].Value);
                        Raise<_DOggEncEvents>(sink => sink.PercentDone(percent));
                    }
                });
                Raise<_DOggEncEvents>(sink => sink.PercentDone(100));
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
