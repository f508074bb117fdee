// Stand-in for the CD drive, the ripper control and the CDDB control, which can't be had here: one
// virtual drive whose disc is the folder named by the environment variable STANDIN_DISC. Its *.wav
// files, by name, are tracks 1..n; with the variable unset, or the folder missing, the drive holds no disc.
namespace ActiveXStandIn
{
    using System;
    using System.IO;
    using System.Runtime.InteropServices;
    using System.Threading;
    using DGCDRIPSTANDARDLib;
    using FREEDBControl;

    internal static class StandInDisc
    {
        internal static string[] Tracks()
        {
            string folder = Environment.GetEnvironmentVariable("STANDIN_DISC");
            if (string.IsNullOrEmpty(folder) || !Directory.Exists(folder))
            {
                return new string[0];
            }
            string[] tracks = Directory.GetFiles(folder, "*.wav");
            Array.Sort(tracks, StringComparer.Ordinal);
            return tracks;
        }

        /// <summary>
        /// A track's length in whole seconds: its data chunk's size over the byte rate of its fmt chunk.
        /// </summary>
        internal static short Seconds(string track)
        {
            using (var reader = new BinaryReader(File.OpenRead(track)))
            {
                reader.BaseStream.Position = 12;
                int byteRate = 0;
                while (true)
                {
                    string id = new string(reader.ReadChars(4));
                    int size = reader.ReadInt32();
                    long next = reader.BaseStream.Position + size + (size & 1);
                    if (id == "data")
                    {
                        return (short)(size / byteRate);
                    }
                    if (id == "fmt ")
                    {
                        reader.BaseStream.Position += 8;
                        byteRate = reader.ReadInt32();
                    }
                    reader.BaseStream.Position = next;
                }
            }
        }
    }

    /// <summary>
    /// The ripper reads the disc at eight times the speed of playing it. The members that the
    /// program never calls throw.
    /// </summary>
    [Guid("20651BC6-56EE-11D5-A844-444553540000")]
    public class CdRipperStandIn : StandInComponent, _DDGCDRipStandard
    {
        private const int Speed = 8;
        private bool trayOpen;
        private volatile bool aborted;

        public string strBuf { get; private set; }

        public int TotalTracks { get; private set; }

        public int GetDriveCount() => 1;

        public int GetDriveID(int DeviceIndex) => DeviceIndex;

        public int GetVendorID(int DeviceID) => Answer("STANDIN");

        public int GetProductID(int DeviceID) => Answer("Virtual CD-ROM");

        public int GetFirmwareRev(int DeviceID) => Answer("1.0");

        public void OpenTray(int DeviceID) => trayOpen = true;

        public void CloseTray(int DeviceID) => trayOpen = false;

        public int CDInfo(int DeviceID)
        {
            TotalTracks = trayOpen ? 0 : StandInDisc.Tracks().Length;
            return TotalTracks;
        }

        public int RipWave(int DeviceID, string outfilname, int track, int cbAddress)
        {
            string source = StandInDisc.Tracks()[track - 1];
            int pause = StandInDisc.Seconds(source) * 1000 / Speed / 100;
            aborted = false;
            Start(() => Rip(source, LocalPath(outfilname), pause));
            return 0;
        }

        public void AbortJob() => aborted = true;

        public int GetDeviceType(int DeviceID) => throw new NotSupportedException();

        public int DeviceReady(int DeviceID) => throw new NotSupportedException();

        public int Status(int track, int Sector, int Sectors) => throw new NotSupportedException();

        /// <summary>
        /// An ActiveX control's stock AboutBox method shows the control's about dialog; this one
        /// shows no dialog.
        /// </summary>
        public void AboutBox() => throw new NotSupportedException();

        private int Answer(string text)
        {
            strBuf = text;
            return 0;
        }

        /// <summary>
        /// Copies the track in a hundred steps, reporting each; a stopped job reports 100 too.
        /// </summary>
        private void Rip(string source, string target, int pause)
        {
            using (FileStream input = File.OpenRead(source), output = File.Create(target))
            {
                var buffer = new byte[(input.Length + 99) / 100];
                int read;
                while (!aborted && (read = input.Read(buffer, 0, buffer.Length)) > 0)
                {
                    output.Write(buffer, 0, read);
                    int percent = (int)(100 * input.Position / input.Length);
                    if (percent < 100)
                    {
                        Raise<_DDGCDRipStandardEvents>(sink => sink.PercentDone(percent));
                    }
                    Thread.Sleep(pause);
                }
            }
            Raise<_DDGCDRipStandardEvents>(sink => sink.PercentDone(100));
        }
    }

    /// <summary>
    /// Serves the track times of the same disc; there is no CDDB lookup here. The members that the
    /// program never calls throw.
    /// </summary>
    [Guid("65491D72-FB4A-47CC-91BE-9C354E69BF28")]
    public class CddbStandIn : StandInComponent, _uFREEDB
    {
        public short get_GetTrackTime(ref short idx) => StandInDisc.Seconds(StandInDisc.Tracks()[idx - 1]);

        public string SecondsToTimeString(ref short Seconds) => (Seconds / 60) + ":" + (Seconds % 60).ToString("00");

        public string get_GetServer(ref short idx) => throw new NotSupportedException();
        public string get_CalMediaID(string MediaTOC) => throw new NotSupportedException();
        public int get_CalAlbumlength(string MediaTOC) => throw new NotSupportedException();
        public string get_CalTracklength(string MediaTOC) => throw new NotSupportedException();
        public string get_AppName() => throw new NotSupportedException();
        public void set_AppName(ref string p0) => throw new NotSupportedException();
        public string get_AppVersion() => throw new NotSupportedException();
        public void set_AppVersion(ref string p0) => throw new NotSupportedException();
        public string get_CDDBServer() => throw new NotSupportedException();
        public void set_CDDBServer(ref string p0) => throw new NotSupportedException();
        public uCDDBIfc get_CDDBInterface() => throw new NotSupportedException();
        public void set_CDDBInterface(ref uCDDBIfc p0) => throw new NotSupportedException();
        public uCDDBMode get_CDDBMode() => throw new NotSupportedException();
        public void set_CDDBMode(ref uCDDBMode p0) => throw new NotSupportedException();
        public uCDDBLang get_CDDBLanguage() => throw new NotSupportedException();
        public void set_CDDBLanguage(ref uCDDBLang p0) => throw new NotSupportedException();
        public string get_EmailAddress() => throw new NotSupportedException();
        public void set_EmailAddress(ref string p0) => throw new NotSupportedException();
        public string get_CDDBFilePath() => throw new NotSupportedException();
        public void set_CDDBFilePath(ref string p0) => throw new NotSupportedException();
        public short GetServerSites() => throw new NotSupportedException();
        public string GetMediaTOC(string DriveLetter) => throw new NotSupportedException();
        public uCDDBMatchCode LookupMediaByToc(string MediaTOC) => throw new NotSupportedException();
        public uCDDBMatchCode ReviseMediaEntry(string MediaTOC) => throw new NotSupportedException();
        public string ErrDesc(int ErrNo) => throw new NotSupportedException();
        public string GetMediaInfo(string DriveLetter) => throw new NotSupportedException();
        public string get_GetTrackNotes(ref short idx) => throw new NotSupportedException();
        public string GetCdRoms() => throw new NotSupportedException();
    }
}
