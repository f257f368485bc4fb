/*
 * Finds the saved runtime license key for a component type and caches every key it reads in a
 * static table keyed by assembly-qualified type name, shared by all callers in the AppDomain.
 * GetSavedLicenseKey tries the cache, then the LicenseContext, then GetSavedLicenseKeyHack. That
 * method finds a '.licenses' stream (the AppDomain license file, the given or entry assembly's
 * resource, or the first matching resource among loaded assemblies) and hands it to
 * LicensesFileReader. The reader parses the stream into parallel arrays of type names and keys.
 * ReadLicensesFile merges all of them into the cache, so one file also answers later lookups for
 * other types.
 */
using System;
using System.ComponentModel;
using System.Reflection;
using System.Collections;
using System.Collections.Generic;

using System.IO;
using System.Net;
using System.Net.Security;

namespace C1.Util.Licensing
{
    /// <summary>
    /// Safe license context for general access to the LicenseManager methods.
    /// </summary>
    internal static class SafeLicenseContext
    {
        /// <summary>
        /// Filled by both lookup paths and by every file that ReadLicensesFile merges; entries are
        /// never removed.
        /// </summary>
        static Hashtable _savedLicenseKeys = new Hashtable();
        /// <summary>
        /// Assemblies whose LicenseContext lookup has thrown once. Only the presence of the key is
        /// checked, and calls for these assemblies go straight to the resource reader.
        /// </summary>
        static Dictionary<Assembly, bool> _outsideDomainLicenses = new Dictionary<Assembly, bool>();

        // This context should be cached and uses a type based setting to avoid the following situation:
        // app1 uses component1 and calls the Util.Assertor 
        // app2 uses component2 and calls the Util.Assertor

        // The first call in this case by whoever gets there first works, but the second caller fails it's data assumptions.
        internal static string GetSavedLicenseKey(LicenseContext context, Type type, Assembly resAsm)
        {
            string rk = (string)_savedLicenseKeys[type.AssemblyQualifiedName];
            // A cached key is returned at once, whichever assembly is passed.
            if (rk != null)
                return rk;

            // bool determines if we skip the seemingly redundant
            // try/catch for 2005 service providers
            if (resAsm == null || !_outsideDomainLicenses.TryGetValue(resAsm, out bool outside))
            {
                //2005 service pack will work at this point because it registered
                //itself as a service provider in the appdomain.
                try
                {
                    // A null or empty result is not cached and falls through to the resource
                    // reader.
                    rk = context.GetSavedLicenseKey(type, resAsm);
                    if (!String.IsNullOrEmpty(rk))
                    {
                        _savedLicenseKeys[type.AssemblyQualifiedName] = rk;
                        return rk;
                    }
                }
                catch (Exception)
                {
                    // With no assembly nothing is recorded, so a null resAsm retries the context
                    // on every call.
                    if (resAsm != null)
                    {
                        _outsideDomainLicenses[resAsm] = true;
                    }
                }
            }
            //2003 will make it to this point
            try
            {
                // Any exception from the reader, such as one from a malformed file, makes the
                // whole lookup return null.
                rk = GetSavedLicenseKeyHack(context, type, resAsm);
                if (!String.IsNullOrEmpty(rk))
                {
                    _savedLicenseKeys[type.AssemblyQualifiedName] = rk;
                    return rk;
                }
            }
            catch (Exception)
            {
            }
            return null;
        }

        /// <summary>
        /// Look for a c1lic resource in the properties.  First attempts to find
        /// the entry assembly location.  If the entry assembly is not found,
        /// all assemblies in the app domain are searched (the order is reversed
        /// so likely files are searched first).  
        /// </summary>
        static string GetSavedLicenseKeyHack(LicenseContext context, Type type, Assembly resAsm)
        {
            Uri uri = null;

            // The AppDomain's license file is used only when no assembly is given. It is resolved
            // against ApplicationBase, so base C:\app\ and file App.exe.licenses name that file in
            // C:\app.
            if (resAsm == null)
            {
                AppDomainSetup adSetup = AppDomain.CurrentDomain.SetupInformation;
                String lf = adSetup.LicenseFile;
                String appBase = adSetup.ApplicationBase;

                if (lf != null && appBase != null)
                {
                    uri = new Uri(new Uri(appBase), lf);
                }
            }



            if (uri == null)
            {
                if (resAsm == null)
                {
                    resAsm = Assembly.GetEntryAssembly();
                }

                // Loaded assemblies are scanned in reverse GetAssemblies order, skipping dynamic
                // ones, and the first one with a matching resource is read. A failure on one
                // assembly moves the scan on to the next.
                if (resAsm == null)
                {
                    //no entry assembly (non-sequential domain)
                    var asms = AppDomain.CurrentDomain.GetAssemblies();

                    Array.Reverse(asms);
                    foreach (var asm in asms)
                    {
                        if (ProviderInfo.IsDynamicAssembly(asm))
                            continue;

                        try
                        {
                            // Uri moves any text after a '#' into Fragment, so both parts are
                            // joined to keep the path whole. FileInfo.Name then keeps only the
                            // file name, e.g. Lib.dll, which gives the resource name
                            // Lib.dll.licenses.
                            string loc = GetCodeBaseUriPath(asm.EscapedCodeBase);
                            loc = new FileInfo(loc).Name;

                            Stream stream2 = GetManifestResourceStream(asm, loc + ".licenses");

                            // The scan stops at the first resource found, even if that resource
                            // lacks this type, so the final lookup can still return null.
                            if (stream2 != null)
                            {
                                ReadLicensesFile(stream2, loc);
                                break;
                            }
                        }
                        catch { }
                    }
                }
                //entry assembly:
                else if (!ProviderInfo.IsDynamicAssembly(resAsm))
                {
                    Stream stream2 = null;
                    // ManifestModule.Name is the module's file name, e.g. App.exe, so the expected
                    // resource is App.exe.licenses.
                    string asm = resAsm.ManifestModule.Name;
                    string value7 = asm + ".licenses";
                    stream2 = GetManifestResourceStream(resAsm, value7);
                    if (stream2 != null)
                    {
                        ReadLicensesFile(stream2, asm);
                    }
                }
            }
            else
            {
                Stream s = GetWebClientStream(uri);
                if (s != null)
                {
                    // The last URI segment, e.g. App.exe.licenses, loses its final extension to
                    // give App.exe. A segment without a dot makes Substring throw, and
                    // GetSavedLicenseKey catches that.
                    string[] segs = uri.Segments;
                    //last seg contains the assembly name
                    string asm = segs[segs.Length - 1];
                    string exeTrimmed = asm.Substring(0, asm.LastIndexOf("."));
                    ReadLicensesFile(s, exeTrimmed);
                }
            }

            // The file may have added entries for other types but not for this one, in which case
            // this returns null.
            return (string)_savedLicenseKeys[type.AssemblyQualifiedName];
        }

        static private string GetCodeBaseUriPath(string uri)
        {
            System.Uri u = new System.Uri(uri);
            // Now combine the local path and fragment together
            return (u.LocalPath + u.Fragment);
        }

        static private Stream GetManifestResourceStream(Assembly asm, string name)
        {
            // The simple name is the part of FullName before the first comma, e.g. App from 'App,
            // Version=...'.
            string asmName = asm.FullName.Split(',')[0];

            foreach (String resName in asm.GetManifestResourceNames())
            {
                //resource names can be stuff.licenses
                //or Assembly.exe.licenses
                if (String.Compare(resName, name, StringComparison.OrdinalIgnoreCase) == 0 ||
                    String.Compare(resName, asmName + ".exe.licenses", StringComparison.OrdinalIgnoreCase) == 0 ||
                    String.Compare(resName, asmName + ".dll.licenses", StringComparison.OrdinalIgnoreCase) == 0)
                {
                    // Adopts the resource's own casing, because the runtime lookup below is
                    // case-sensitive. With no match, the requested name is used as it is, and
                    // GetManifestResourceStream returns null if no such resource exists.
                    name = resName;
                    break;
                }
            }

            return asm.GetManifestResourceStream(name);
        }

        static private void ReadLicensesFile(Stream stream, String asmName)
        {
            LicensesFileReader reader = new LicensesFileReader(stream);

            if (reader != null && reader.IsValid)
            {
                Hashtable table = reader.GetHashtable();
                // Later files overwrite earlier entries for the same type name.
                foreach (string key in table.Keys)
                {
                    _savedLicenseKeys[key] = table[key];
                }
            }
        }

        /// <summary>
        /// Required code for opening web resources.
        /// </summary>
        static private Stream GetWebClientStream(Uri uri)
        {
            //Set up for simple httpclient access (usually for https servers)
            WebClient wc = new WebClient();
            // Sends the process's default credentials, so a server that requires Windows
            // authentication can return the file.
            wc.Credentials = CredentialCache.DefaultCredentials;
            return wc.OpenRead(uri.ToString());
        }

        /// <summary>
        /// Parses one .licenses stream in a single pass. A byte cursor moves through fixed-size
        /// runs and records, and strings or arrays that carry a handle are stored so that later
        /// records can refer back to them.
        /// </summary>
        class LicensesFileReader
        {
            private int pos;
            private string[] types, keys;
            private string version;
            private byte[] bytes;
            private int length;
            private bool valid = true;
            // handles for entries in the file (to avoid writting list of strings)
            private Dictionary<int, Object> handles = new Dictionary<int, object>();

            public LicensesFileReader(Stream stream)
            {
                // The stream must report its Length. Read may return fewer bytes than requested,
                // so length keeps the count of bytes actually read, which is where Parse must end.
                int size = (int)stream.Length;
                bytes = new byte[size];
                length = stream.Read(bytes, 0, bytes.Length);
                Parse();
                // The buffer is released once parsing is done; only the parsed arrays remain.
                bytes = null;
            }

            public bool IsValid
            {
                get { return valid; }
            }

            public Hashtable GetHashtable()
            {
                Hashtable results = null;
                
                if (valid)
                {
                    results = new Hashtable();
                    for (int i = 0; i < types.Length; i++)
                    {
                        // types and keys are paired by index; a repeated type name makes
                        // Hashtable.Add throw.
                        results.Add(types[i], keys[i]);
                    }
                }

                return results;
            }
            
            /// <summary>
            /// Moves pos forward one byte per pair of hex digits, ignoring spaces: "00090500 0000"
            /// advances it by 6, and an empty pattern does not move it. Any pair other than "??"
            /// must parse as hex, or byte.Parse throws.
            /// </summary>
            private void Expect(string s)
            {
                //remove spaces
                s = s.Replace(" ", String.Empty);
                for (int i = 0; i < s.Length / 2; i++)
                {
                    string digits = s.Substring(i * 2, 2);

                    if (digits != "??")
                    {
                        byte b1 = byte.Parse(digits, System.Globalization.NumberStyles.HexNumber);
                        byte b2 = bytes[pos + i];
                    }
                }

                pos += s.Length / 2;
            }

            private int ReadInt()
            {
                // Reads up to three bytes: a byte above 0x7f pulls in the next one, shifted left
                // by 7 more bits. 0x05 gives 5, and 0x85 followed by 0x01 gives 0x85 | 0x80 = 133.
                int val = ReadCompressedByte();
                if (val > 0x7f)
                {
                    int b = ReadCompressedByte();
                    val |= (b << 7);
                    if (b > 0x7f)
                    {
                        b = ReadCompressedByte();
                        val |= (b << 0xe);
                    }
                }
                return val;
            }

            private byte ReadCompressedByte()
            {
                byte result = bytes[pos];
                pos++;
                return result;
            }

            private int ReadHandle()
            {
                // Reads four bytes, least significant first, so 01 02 00 00 gives 0x0201 = 513.
                int result = bytes[pos] | (bytes[pos + 1] << 8) | (bytes[pos + 2] << 16) | (bytes[pos + 3] << 24);
                pos += 4;
                return result;
            }

            private void SaveObject(int index, object val)
            {
                handles[index] = val;
            }

            private object GetObject(int index)
            {
                // A handle that was never saved makes the dictionary throw KeyNotFoundException.
                return handles[index];
            }

            private string ReadString()
            {
                int header = ReadCompressedByte();
                int index = ReadHandle();
                // Header 9 refers back to a string already read under that handle. Header 6
                // carries the string inline as a length and UTF-8 bytes and registers it under its
                // handle. Any other header fails the parse.
                if (header == 9)
                {
                    return (string)GetObject(index);
                }
                else if (header == 6)
                {
                    int len = ReadInt();
                    // len counts bytes, not characters.
                    string val = new string(System.Text.Encoding.UTF8.GetChars(bytes, pos, len));

                    pos += len;
                    SaveObject(index, val);
                    return val;
                }
                else
                {
                    throw new Exception("invalid file");
                }
            }

            private string[] ReadStringArray()
            {
                // One marker byte comes first, then the array's handle and its element count, each
                // a four-byte value.
                Expect("10");
                int index = ReadHandle();
                int len = ReadHandle();

                List<String> types = new List<string>();
                for (int i = 0; i < len; i++)
                {
                    string type = ReadString();
                    types.Add(type);
                }

                var results = types.ToArray();
                SaveObject(index, results);
                return results;
            }

            private void Parse()
            {
                Expect("");
                Expect("00100100 00000200 0000             ");
                version = ReadString();
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("");
                Expect("00090500 0000");
                // types and keys must be the same length for GetHashtable to pair them.
                types = ReadStringArray();
                keys = ReadStringArray();
                Expect("0b");
                // Every byte read must be consumed exactly. Leftover bytes throw, and the
                // exception leaves the constructor instead of clearing IsValid.
                if (pos != length) throw new Exception("LicenseFileReader5");
            }
        }
    }
}
