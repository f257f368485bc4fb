/*
 * Keeps a per-key UTC timestamp, with an optional payload, in two copies under the current user: a
 * registry value and a file in a hidden folder under local application data. Each record is
 * unpadded Base64 of "volumeId[:payload];binaryDate", so a copy is valid only on the machine whose
 * system-drive serial (or machine name) produced it. The file copy hides the reversed record
 * inside generated filler behind a three-digit length, and its creation time is set to the saved
 * date so reads can reject earlier dates. GetCurrentUtcDateTime reads the record, checks it is not
 * in the future and rewrites the current time, while Marvin deletes both copies for one product.
 */
using System;
using System.Linq;
using System.Text;
using System.Runtime.InteropServices;
using System.Security;
using System.IO;
using Microsoft.Win32;
using System.Threading;

namespace C1.Util.Licensing
{
    static internal class DTStorage
    {
        /// <summary>
        /// Offset in the file text where the reversed record starts; makeFileContent adds it to the
        /// filler length so the text always reaches past this offset.
        /// </summary>
        private const int trigger = 201;

        private const string KeyPath = @"Software\VelteNor\UsageData";
        private const string FilePath = @"\GrapeCity\Entropy";

        [DllImport("Kernel32.dll",
            EntryPoint = "GetVolumeInformation", SetLastError = true, CharSet = CharSet.Auto)]
        private static extern bool GetVolumeInformation(string RootPathName, StringBuilder VolumeNameBuffer, int VolumeNameSize,
            out UInt32 VolumeSerialNumber, out UInt32 MaximumComponentLength, out UInt32 FileSystemFlags,
            StringBuilder FileSystemNameBuffer, int nFileSystemNameSize);

        /// <summary>
        /// Returns the system drive's volume serial number as uppercase hex, or the machine name
        /// when the API call fails or throws, so repeated calls on one machine give the same id.
        /// </summary>
        private static string getVolumeId()
        {
            UInt32 sn;
            UInt32 dmy;
            string volid;
            // Root of the drive that holds the System folder, for example "C:\".
            string sysdrive = Directory.GetDirectoryRoot(Environment.GetFolderPath(Environment.SpecialFolder.System));
            try
            {
                volid = GetVolumeInformation(sysdrive, null, 0, out sn, out dmy, out dmy, null, 0)
                    ? sn.ToString("X")
                    : Environment.MachineName;
            }
            catch
            {
                volid = Environment.MachineName;
            }
            return volid;
        }

        private static string userFilePath(string key)
        {
            return userFilePath(key, false);
        }

        /// <summary>
        /// Builds the file path for a key that is already encoded; only with create set is the
        /// folder made, hidden and excluded from indexing. Without create the path is returned even
        /// if the folder is missing, and any exception gives null.
        /// </summary>
        private static string userFilePath(string key, bool create)
        {
            string folder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + FilePath;
            try
            {
                DirectoryInfo fileDir = new DirectoryInfo(folder);
                if (!fileDir.Exists)
                {
                    if (create)
                    {
                        fileDir.Create();
                        fileDir.Attributes = FileAttributes.Hidden | FileAttributes.Directory | FileAttributes.NotContentIndexed;
                    }
                }
                folder += @"\" + key;
            }
            catch
            {
                folder = null;
            }
            return folder;
        }

        private static string keyString(string key)
        {
            // Base64 of the UTF-8 bytes with trailing '=' removed, so "ab" (bytes 61 62) becomes
            // "YWI" instead of "YWI=".
            return Convert.ToBase64String(Encoding.UTF8.GetBytes(key)).TrimEnd('=');
        }

        /// <summary>
        /// Uses the same unpadded Base64 encoding as keyString.
        /// </summary>
        private static string valueString(string key, string value)
        {
            byte[] tmp = Encoding.UTF8.GetBytes(value);
            {
                return Convert.ToBase64String(tmp).TrimEnd('=');
            }
        }
        private static string valueStringParse(string key, string value)
        {
            // Puts back the padding keyString and valueString removed by rounding the length up to
            // a multiple of four: length 3 gives (6 & ~3) = 4, adding one '='; length 4 gives (7 &
            // ~3) = 4, adding none.
            value = value.PadRight((value.Length + 3) & ~3, '=');
            byte[] tmp = Convert.FromBase64String(value);
            {
                return Encoding.UTF8.GetString(tmp);
            }
        }

        /// <summary>
        /// Builds filler text of at least minlen characters from the string forms of successive
        /// multiples of pi, each cut at an offset taken from the current UTC second, so the filler
        /// changes between saves; Base64 never shortens it.
        /// </summary>
        private static string junk(int minlen)
        {
            double pi = Math.PI;
            StringBuilder buf = new StringBuilder();
            int ss = DateTime.UtcNow.Second;
            while (buf.Length < minlen)
            {
                string x = pi.ToString();
                int s = ss % 15;
                // Clamps the start so every Substring keeps at least three characters and the loop
                // always grows the buffer.
                if (s > x.Length - 3) s = x.Length - 3;
                buf.Append(pi.ToString().Substring(s));
                pi += Math.PI;
                ss++;
            }
            return keyString(buf.ToString());
        }

        /// <summary>
        /// Reverses the string by swapping mirrored characters; doing it twice gives back the
        /// input, which parseFileContent relies on.
        /// </summary>
        private static string swab(string value)
        {
            char[] mem = value.ToCharArray();
            for (int idx = 0; idx < value.Length / 2; idx++)
            {
                char curr = mem[idx];
                mem[idx] = mem[mem.Length - 1 - idx];
                mem[mem.Length - 1 - idx] = curr;
            }
            return new string(mem);
        }

        private static string makeFileContent(string content)
        {
            // Length prefix plus filler: a 40-character record gives "040" followed by filler of
            // at least 741 characters, so str is longer than trigger.
            string str = content.Length.ToString("000") + junk(content.Length + trigger + 500);
            // Resulting layout is the three digits, filler up to position trigger, the reversed
            // record, then the rest of the filler.
            content = str.Substring(0, trigger) + swab(content) + str.Substring(trigger);
            return content;
        }
        /// <summary>
        /// Undoes makeFileContent by reading the three-digit length and taking that many characters
        /// from position trigger, then reversing them. Text shorter than three characters gives
        /// null; a bad prefix or too-short text is returned as is, which then cannot equal the
        /// registry copy.
        /// </summary>
        private static string parseFileContent(string content)
        {
            int len = 0;
            if (content.Length < 3) return null;

            if (int.TryParse(content.Substring(0, 3), out len)
                && content.Length > len + trigger)
            {
                content = content.Substring(trigger, len);
                content = swab(content);
            }
            return content;
        }

        /// <summary>
        /// Deletes the registry values and files for the product GUID key and the "today" plus GUID
        /// key, but only when the date part of marvin equals the fixed constant date. interest is
        /// either a Type or null, resolved through GetPrimary, or a string split on ';' into two
        /// constructor arguments. Each deletion is tried on its own and its failure ignored.
        /// </summary>
        internal static void Marvin(DateTime marvin, object interest)
        {
            C1ProductInfoAttribute prdInfo = null;
            if (interest is Type || interest == null)
            {
                prdInfo = C1ProductInfoAttribute.GetPrimary((Type)interest);
            }
            else if(interest is string)
            {
                string[] parms = ((string)interest).Split(';');
                prdInfo = new C1ProductInfoAttribute(parms[0], parms[1]);
            }
            if (prdInfo != null && marvin.Date == DateTime.FromBinary(616881312000000000))
            {
                string[] keys = new string[] { keyString(prdInfo.ProductGUID), keyString("today" + prdInfo.ProductGUID) };
                try
                {
                    using (RegistryKey parent = Registry.CurrentUser.OpenSubKey(KeyPath, true))
                    {
                        if (parent != null)
                        {
                            foreach (string key in keys)
                            {
                                try
                                {
                                    parent.DeleteValue(key);
                                }
                                catch { }
                            }
                        }
                    }
                }
                catch { }
                foreach (string key in keys)
                {
                    try
                    {
                        string f = userFilePath(key);
                        if (File.Exists(f))
                        {
                            File.Delete(f);
                        }
                    }
                    catch { }
                }
            }
        }

        /// <summary>
        /// Writes the text as UTF-8 with FileShare.None, making up to five attempts 100 ms apart
        /// while the IOException message mentions another process; any other IOException, or the
        /// last such failure, is rethrown.
        /// </summary>
        private static void WriteAllText(string filename, string text)
        {
            int cnt = 5;
            do
            {
                try
                {
                    FileMode mode = FileMode.OpenOrCreate;
                    if (File.Exists(filename))
                    {
                        mode |= FileMode.Truncate;
                    }
                    FileStream fs = File.Open(filename, mode, FileAccess.ReadWrite, FileShare.None);
                    if (fs != null)
                    {
                        cnt = 0;
                        byte[] buf = Encoding.UTF8.GetBytes(text);
                        fs.Write(buf, 0, buf.Length);
                        fs.Close();
                    }
                }
                catch (IOException ioe)
                {
                    cnt = (ioe.Message.Contains("another process")) ? cnt - 1 : 0;
                    if (cnt > 0)
                    {
                        Thread.Sleep(100);
                    }
                    else
                    {
                        throw ioe;
                    }
                }
            } while (cnt > 0);
        }
        /// <summary>
        /// Reads with the same retry rule as WriteAllText and returns as soon as non-empty text is
        /// read.
        /// </summary>
        private static string ReadAllText(string filename)
        {
            string text = null;
            int cnt = 5;
            do
            {
                try
                {
                    text = File.ReadAllText(filename);
                    if (text != null && text.Length > 0)
                    {
                        cnt = 0;
                    }
                }
                catch (IOException ioe)
                {
                    cnt = (ioe.Message.Contains("another process")) ? cnt - 1 : 0;
                    if (cnt > 0)
                    {
                        Thread.Sleep(100);
                    }
                    else
                    {
                        throw ioe;
                    }
                }
            } while (cnt > 0);
            return text;
        }

        internal static bool SaveUtcDateTime(string key, DateTime timeData)
        {
            return SaveUtcDateTime(key, timeData, null);
        }
        internal static bool SaveUtcDateTime(string key, DateTime timeData, string payload)
        {
            return SaveUtcDateTime(key, timeData, payload, false);
        }
        /// <summary>
        /// Writes the registry value first and the file second, and returns true only when both
        /// succeed; any exception gives false, even if the registry value was already written.
        /// </summary>
        internal static bool SaveUtcDateTime(string key, DateTime timeData, string payload, bool forceCreationTime)
        {
            bool b = false;
            key = keyString(key);
            // Volume id "1A2B3C4D" with no payload gives "1A2B3C4D;" followed by the ToBinary
            // digits, and payload "p" gives "1A2B3C4D:p;...". The reader splits on ';' and ':' and
            // expects two parts each time, so the payload must contain neither character.
            string content = valueString(key, getVolumeId() + ((payload == null) ? ";" : ":" + payload + ";") + timeData.ToBinary().ToString());
            try
            {
                using (RegistryKey parent = Registry.CurrentUser.CreateSubKey(KeyPath))
                {
                    if (parent != null)
                    {
                        parent.SetValue(key, content);
                        string f = userFilePath(key, true);
                        // Checked before writing, because the write creates the file; only a new
                        // file, or a forced save, gets its creation time set to timeData, which
                        // GetUtcDateTime uses as the earliest date it accepts.
                        bool setCk = !File.Exists(f) || forceCreationTime;
                        WriteAllText(f, makeFileContent(content));
                        if (setCk)
                        {
                            System.IO.File.SetCreationTimeUtc(f, timeData);
                        }
                        b = true;
                    }
                }
            }
            catch
            {
                b = false;
            }
            return b;
        }
        internal static bool GetUtcDateTime(string key, out DateTime timeData)
        {
            string payload = null;
            return GetUtcDateTime(key, out timeData, out payload);
        }
        /// <summary>
        /// Returns true when either copy exists, yet timeData stays MinValue unless both copies are
        /// identical, the volume id matches and the stored date is not before the file's creation
        /// time. Any exception gives MinValue with true.
        /// </summary>
        internal static bool GetUtcDateTime(string key, out DateTime timeData, out string payload)
        {
            bool result = true;
            DateTime exceed = DateTime.MaxValue;
            timeData = DateTime.MinValue;
            payload = null;
            key = keyString(key);
            string data = null;
            try
            {
                string regContent = null;
                string fileContent = null;
                using (RegistryKey parent = Registry.CurrentUser.OpenSubKey(KeyPath))
                {
                    if (parent != null)
                        regContent = parent.GetValue(key) as string;
                }
                {
                    string f = userFilePath(key);
                    {
                        FileInfo fi = new FileInfo(f);
                        // A file whose creation time is later than its last write time is ignored,
                        // so fileContent stays null and the two copies cannot match.
                        if (fi.Exists
                            && fi.CreationTimeUtc <= fi.LastWriteTimeUtc)
                        {
                            fileContent = parseFileContent(ReadAllText(f));
                            exceed = fi.CreationTimeUtc;
                        }
                        result = regContent != null || fileContent != null;
                        // Copies that differ leave data null, so nothing is parsed.
                        if (regContent == fileContent)
                        {
                            data = regContent;
                        }
                        if (data != null && data.Length > 0)
                        {
                            data = valueStringParse(key, data);
                            string volid = getVolumeId();
                            // A valid record is longer than the volume id plus its ';' separator.
                            if (data != null && data.Length > volid.Length + 1)
                            {
                                string[] pair = data.Split(';');
                                data = null;
                                if (pair.Length == 2)
                                {
                                    string[] pdata = pair[0].Split(':');
                                    if (pdata.Length == 2)
                                    {
                                        payload = pdata[1];
                                        pair[0] = pdata[0];
                                    }
                                    // A record written on another volume or machine is discarded
                                    // here.
                                    if (pair[0] == volid)
                                    {
                                        data = pair[1];
                                    }
                                }
                            }
                            if (data != null && data.Length > 0)
                            {
                                long tm = long.MinValue;
                                if (long.TryParse(data, out tm))
                                {
                                    DateTime ret = DateTime.FromBinary(tm);
                                    // Rejects a date earlier than the file's creation time.
                                    if (ret >= exceed) timeData = ret;
                                }
                            }
                        }
                    }
                }
            }
            catch
            {
                timeData = DateTime.MinValue;
                result = true;
            }
            return result;
        }

        /// <summary>
        /// When a valid stored time is not later than UtcNow, saves and returns the current time.
        /// Otherwise returns defaultTime, except on first use when neither copy exists, where now
        /// is saved and returned. A stored date ahead of the clock therefore yields defaultTime.
        /// </summary>
        internal static DateTime GetCurrentUtcDateTime(string key, DateTime defaultTime)
        {
            DateTime last = DateTime.MinValue;
            DateTime now = DateTime.UtcNow;
            // last > MinValue excludes records that exist but failed validation in GetUtcDateTime.
            if (GetUtcDateTime(key, out last)
                && last <= now && last > DateTime.MinValue)
            {
                SaveUtcDateTime(key, now);
                return (last = now);
            }
            else
            {
                last = defaultTime;
                bool regExsit = true;
                bool fileExsit = true;
                string encodedKey = keyString(key);
                try
                {
                    using (RegistryKey parent = Registry.CurrentUser.OpenSubKey(KeyPath))
                    {
                        regExsit = false;
                        if (parent != null)
                        {
                            string data = parent.GetValue(encodedKey) as string;
                            regExsit = data != null && data.Length > 0;
                        }
                    }
                    // Passes the encoded key, as SaveUtcDateTime does, so both look at the same
                    // file.
                    fileExsit = File.Exists(userFilePath(encodedKey));
                }
                catch
                {
                    // If the check throws, both copies are treated as present, so defaultTime is
                    // returned and nothing is written.
                    regExsit = true;
                    fileExsit = true;
                }
                if (!regExsit && !fileExsit)
                {
                    last = now;
                    SaveUtcDateTime(key, last);
                }
                return last;
            }
        }
    }
}
