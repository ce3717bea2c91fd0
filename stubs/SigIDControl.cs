// Stand-in for the native fingerprint ActiveX control (a Windows DLL) and its sensor (a device).
// The finger on the sensor is the image file that the environment variable SIGID_FINGER names, as
// it is at the moment of a capture: unset, no sensor is plugged in; no file there, no finger, and
// the capture ends as cancelled; one flat colour, a capture with no fingerprint in it.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;

namespace Stubs
{
    /// <summary>
    /// Carries the control's CLSID, so that the host stand-in creates it for AxSigID. A template
    /// is this stand-in's own scheme: the image cut into a 16 x 16 grid, one character a cell, 1
    /// where the cell is darker than the whole image. The data file is a header line, then a line
    /// "name TAB template" for each user.
    /// </summary>
    [Guid("6D051D8F-39E4-4B0F-85A4-BDB67BBCEDA8")]
    public class SigIDControl : SIGIDLib._DSigID
    {
        private const string TemplatePrefix = "SIGID:";
        private const string DataFileHeader = "SIGID users";
        private static readonly int[] ImageSizes = { 96, 144, 192 };

        private bool sensorOpen;
        private Bitmap captured;
        private short securityLevel = 1;
        private int resultDelay;
        private bool timeout;
        private bool modalDialogs;
        private int bmpSize = 96, jpgSize = 96, tifSize = 96;
        private string dataFile;
        private SortedDictionary<string, string> users;
        private string identifiedUser = "";

        // Nothing in the project tells what these do beyond their names: the value set is the value read.
        public string AutoKeyData { get; set; } = "";

        public short EncryptionMode { get; set; }

        private static bool SensorPluggedIn
        {
            get { return Environment.GetEnvironmentVariable("SIGID_FINGER") != null; }
        }

        /// <summary>
        /// The image on the sensor now, or null when the capture ends as cancelled: the sensor is
        /// not open, or no finger is on it.
        /// </summary>
        private Bitmap Capture()
        {
            string finger = Environment.GetEnvironmentVariable("SIGID_FINGER");
            if (!sensorOpen || !File.Exists(finger))
            {
                return null;
            }
            using (Image image = Image.FromStream(new MemoryStream(File.ReadAllBytes(finger))))
            {
                captured = new Bitmap(image);
            }
            return captured;
        }

        /// <summary>
        /// The template of the image, or null when it holds no fingerprint (one flat colour).
        /// </summary>
        private static string Template(Bitmap image)
        {
            double[] cells = new double[256];
            using (Bitmap grid = new Bitmap(image, 16, 16))
            {
                for (int i = 0; i < cells.Length; i++)
                {
                    Color c = grid.GetPixel(i % 16, i / 16);
                    cells[i] = c.R + c.G + c.B;
                }
            }
            double mean = cells.Average();
            if (cells.All(v => v == mean))
            {
                return null;
            }
            return TemplatePrefix + new string(cells.Select(v => v < mean ? '1' : '0').ToArray());
        }

        private string CaptureTemplate()
        {
            Bitmap image = Capture();
            return image == null ? null : Template(image);
        }

        private static bool IsTemplate(string s)
        {
            return s != null && s.Length == TemplatePrefix.Length + 256 && s.StartsWith(TemplatePrefix)
                && s.Skip(TemplatePrefix.Length).All(c => c == '0' || c == '1');
        }

        private static int Distance(string a, string b)
        {
            return a.Zip(b, (x, y) => x == y ? 0 : 1).Sum();
        }

        /// <summary>
        /// Two templates match when at most 256 >> (level + 2) of their cells differ: the higher
        /// the security level, the closer they must be.
        /// </summary>
        private bool Matches(string a, string b)
        {
            return Distance(a, b) <= 256 >> (securityLevel + 2);
        }

        /// <summary>
        /// Captures and compares with a stored template: 0 match, 1 no match, 2 cancelled.
        /// </summary>
        private short Verify(string stored)
        {
            string now = CaptureTemplate();
            if (now == null)
            {
                return 2;
            }
            return (short)(Matches(now, stored) ? 0 : 1);
        }

        private static bool WriteText(string path, string text)
        {
            try
            {
                File.WriteAllText(path, text);
                return true;
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                return false;
            }
        }

        private static string ReadTemplateFile(string path)
        {
            try
            {
                return File.ReadAllText(path).Trim();
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                return null;
            }
        }

        /// <summary>
        /// Captures and writes the image at the given width: 0 written, 1 it can't be written, 2
        /// cancelled, 3 no fingerprint captured.
        /// </summary>
        private short WriteImage(string path, int width, ImageFormat format)
        {
            Bitmap image = Capture();
            if (image == null)
            {
                return 2;
            }
            if (Template(image) == null)
            {
                return 3;
            }
            try
            {
                using (Bitmap scaled = new Bitmap(image, width, Math.Max(1, image.Height * width / image.Width)))
                {
                    scaled.Save(path, format);
                }
                return 0;
            }
            // Mono's GDI+ throws a plain Exception where .NET throws ExternalException.
            catch (Exception)
            {
                return 1;
            }
        }

        private static int ImageSize(short resolutionsetting, int current)
        {
            return resolutionsetting >= 0 && resolutionsetting < ImageSizes.Length ? ImageSizes[resolutionsetting] : current;
        }

        private void SaveUsers()
        {
            File.WriteAllLines(dataFile, new[] { DataFileHeader }.Concat(users.Select(u => u.Key + "\t" + u.Value)));
        }

        public short SensorState(short activation)
        {
            if (activation == 0)
            {
                if (!sensorOpen)
                {
                    return 2;
                }
                sensorOpen = false;
                return 0;
            }
            if (!SensorPluggedIn)
            {
                return 2;
            }
            if (sensorOpen)
            {
                return 1;
            }
            sensorOpen = true;
            return 0;
        }

        public void SetResultDelay(int milliseconds)
        {
            resultDelay = milliseconds;
        }

        public int GetResultDelay()
        {
            return resultDelay;
        }

        public void SetTimeout(bool timeout)
        {
            this.timeout = timeout;
        }

        public bool GetTimeout()
        {
            return timeout;
        }

        public void SetModalDialogs(bool mode)
        {
            modalDialogs = mode;
        }

        public bool SecurityLevel(short level)
        {
            if (level < 0 || level > 5)
            {
                return false;
            }
            securityLevel = level;
            return true;
        }

        // Nothing in the project tells what the auto key calls do: the stand-in does nothing.
        public void AutoKeyStart()
        {
        }

        public void AutoKeyFinish()
        {
        }

        public void AboutBox()
        {
            System.Windows.Forms.MessageBox.Show("Stand-in for the fingerprint control and its sensor.", "About SigID");
        }

        public string prGetFingerprintString()
        {
            return CaptureTemplate() ?? "";
        }

        public short prValidateFingerprintString(string fingerprintstring)
        {
            return IsTemplate(fingerprintstring) ? Verify(fingerprintstring) : (short)3;
        }

        // fingernum only names the finger; the stand-in's template file holds the template alone.
        public short prExportTempFile(string filepath, short fingernum)
        {
            string template = CaptureTemplate();
            if (template == null)
            {
                return 2;
            }
            return (short)(WriteText(filepath, template) ? 0 : 1);
        }

        public short prValidateTemplateFile(string filepath)
        {
            string stored = ReadTemplateFile(filepath);
            return IsTemplate(stored) ? Verify(stored) : (short)3;
        }

        public void BmpResolution(short resolutionsetting)
        {
            bmpSize = ImageSize(resolutionsetting, bmpSize);
        }

        public void JpgResolution(short resolutionsetting)
        {
            jpgSize = ImageSize(resolutionsetting, jpgSize);
        }

        public void TifResolution(short resolutionsetting)
        {
            tifSize = ImageSize(resolutionsetting, tifSize);
        }

        public short WriteBmp(string filepath)
        {
            return WriteImage(filepath, bmpSize, ImageFormat.Bmp);
        }

        public short WriteJpg(string filepath)
        {
            return WriteImage(filepath, jpgSize, ImageFormat.Jpeg);
        }

        public short WriteTif(string filepath)
        {
            return WriteImage(filepath, tifSize, ImageFormat.Tiff);
        }

        public bool WriteBmpFile(string filepath)
        {
            return WriteBmp(filepath) == 0;
        }

        public bool WriteJpgFile(string filepath)
        {
            return WriteJpg(filepath) == 0;
        }

        public bool WriteTifFile(string filepath)
        {
            return WriteTif(filepath) == 0;
        }

        public object GetBitmapBufferBytes()
        {
            if (captured == null)
            {
                return new byte[0];
            }
            using (MemoryStream bytes = new MemoryStream())
            {
                captured.Save(bytes, ImageFormat.Bmp);
                return bytes.ToArray();
            }
        }

        /// <summary>
        /// Opens the data file, or creates it where there is none, and opens the sensor: 0 opened,
        /// 1 the file is not a data file (or can't be made), 2 no sensor.
        /// </summary>
        public short dbInit(string filepath)
        {
            if (!SensorPluggedIn)
            {
                return 2;
            }
            SortedDictionary<string, string> found = new SortedDictionary<string, string>(StringComparer.Ordinal);
            try
            {
                if (File.Exists(filepath))
                {
                    string[] lines = File.ReadAllLines(filepath);
                    if (lines.Length == 0 || lines[0] != DataFileHeader)
                    {
                        return 1;
                    }
                    foreach (string line in lines.Skip(1))
                    {
                        string[] fields = line.Split('\t');
                        if (fields.Length != 2)
                        {
                            return 1;
                        }
                        found[fields[0]] = fields[1];
                    }
                }
                else
                {
                    File.WriteAllText(filepath, DataFileHeader + Environment.NewLine);
                }
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                return 1;
            }
            dataFile = filepath;
            users = found;
            sensorOpen = true;
            return 0;
        }

        public string dbListAllUsers()
        {
            return users == null ? "" : string.Join(",", users.Keys);
        }

        public int dbGetNumberOfUsers()
        {
            return users == null ? 0 : users.Count;
        }

        public short dbEnroll(string username)
        {
            if (users == null || users.ContainsKey(username))
            {
                return 1;
            }
            string template = CaptureTemplate();
            if (template == null)
            {
                return 2;
            }
            users[username] = template;
            SaveUsers();
            return 0;
        }

        public short dbValidateID(string username)
        {
            string stored;
            if (users == null || !users.TryGetValue(username, out stored))
            {
                return 3;
            }
            return Verify(stored);
        }

        public short dbIdentify()
        {
            string now = CaptureTemplate();
            if (now == null)
            {
                return 2;
            }
            KeyValuePair<string, string> best = (users ?? new SortedDictionary<string, string>())
                .Where(u => Matches(now, u.Value)).OrderBy(u => Distance(now, u.Value)).FirstOrDefault();
            if (best.Key == null)
            {
                return 1;
            }
            identifiedUser = best.Key;
            return 0;
        }

        public string dbGetIdentifiedUser(bool clearidentify)
        {
            string name = identifiedUser;
            if (clearidentify)
            {
                identifiedUser = "";
            }
            return name;
        }

        public void dbDeleteUser(string username)
        {
            if (users != null && users.Remove(username))
            {
                SaveUsers();
            }
        }

        public void dbDeleteAllUsers()
        {
            if (users != null)
            {
                users.Clear();
                SaveUsers();
            }
        }

        /// <summary>
        /// Adds or, with overwrite, replaces a user: 0 done, 1 not (no data file open, or the name
        /// is there already), 3 the string is no template.
        /// </summary>
        public short dbImportUserString(string username, string templatestring, bool overwrite)
        {
            if (!IsTemplate(templatestring))
            {
                return 3;
            }
            if (users == null || (users.ContainsKey(username) && !overwrite))
            {
                return 1;
            }
            users[username] = templatestring;
            SaveUsers();
            return 0;
        }

        public string dbExportUserString(string username)
        {
            string stored;
            return users != null && users.TryGetValue(username, out stored) ? stored : "";
        }

        public short dbImportUserFile(string username, string filepath, bool overwrite)
        {
            return dbImportUserString(username, ReadTemplateFile(filepath), overwrite);
        }

        /// <summary>
        /// 0 saved, 1 no such user or the file can't be written.
        /// </summary>
        public short dbExportUserFile(string username, string filepath)
        {
            string stored = dbExportUserString(username);
            return (short)(stored != "" && WriteText(filepath, stored) ? 0 : 1);
        }
    }
}
