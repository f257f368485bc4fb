/*
 * LicenseInfo is the License object handed back by validation: it holds the status, the product
 * license and the type, and it works out elapsed evaluation days from stored first-use dates,
 * caching the result. SafeLicenseContext finds a type's saved runtime key. It asks the license
 * context first, and when that yields nothing it reads an embedded or application-level
 * ".licenses" resource with its own byte-level reader. Each key found is kept in a process-wide
 * cache indexed by assembly-qualified type name.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Security;
using System.Reflection;
using System.Security.Permissions;
using System.ComponentModel;
using Microsoft.Win32;

namespace C1.Util.Licensing
{
	internal class LicenseInfo : License
	{
		/// <summary>
		/// Length of the evaluation window in days; EvaluationDaysLeft subtracts elapsed days from
		/// it.
		/// </summary>
		internal const int EVAL_DURATION = 30;

		public override void Dispose()
		{
		}

		public override string LicenseKey
		{
			get
			{
                // Without a product license there is no key to report.
                if (License == null)
                {
                    return null;
                }
                return License.Key;
            }
		}

		/// <summary>
		/// int.MaxValue means the days have not been computed yet; ValidateRuntime may preset this
		/// field directly.
		/// </summary>
		internal int evalDaysElapsed = int.MaxValue;
		/// <summary>
		/// Three states: -1 never assigned, 0 false, 1 true; the property reads only true or false,
		/// but EvaluationDaysElapsed tests the raw -1 as well.
		/// </summary>
		private int getStop = -1;

		internal bool GetStop
		{
			get
			{
				return getStop > 0;
			}
			set
			{
				getStop = value ? 1 : 0;
			}
		}
		
		internal LicenseInfo(Type type, LicenseStatus licenseStatus, ProductLicense license)
		{
			this.Type = type;
			this.LicenseStatus = licenseStatus;
			this.License = license;
		}

		internal LicenseInfo(Type type, LicenseStatus licenseStatus)
			: this(type, licenseStatus, null)
		{ }

		internal LicenseStatus LicenseStatus
		{
			get;
			set;
		}

		internal ProductLicense License
		{
			get;
			set;
		}

		internal Type Type
		{
			get;
			set;
		}

		internal int EvaluationDaysElapsed
		{
			get
			{
				// Unlicensed status always yields -1, so EvaluationDaysLeft is 31 in that case.
				if (this.LicenseStatus == LicenseStatus.Unlicensed)
				{
					return -1;
				}

				var stop = GetStop;
				var nowDateTime = DateTime.Today;
				var firstDateTime = DateTime.MinValue;
				// Entered when the flag is set or was never assigned; an explicit false skips
				// straight to the registry-based count below.
				if (stop || getStop < 0)
				{
					// intentionally hiding more days after the first use
					if (evalDaysElapsed != int.MaxValue)
					{
						// the result is always cached
						return evalDaysElapsed;
					}

					// Cleared before the search so that only a date found below can set it again.
					GetStop = false;

					firstDateTime = DateTime.MinValue;

					bool hasToday = false;
					string uniqueId = null;
					var cpis = C1ProductInfoAttribute.GetProductInfoAttributes(this.Type);
					if (cpis != null && cpis.Length > 0)
					{
						DateTime mostRecentEvalDateTime = DateTime.MinValue;
						string mostRecentGuid = null;
						// Among the non-primary products, keeps the latest stored UTC date and its
						// GUID; products with no date only record whether a "today" entry exists.
						foreach (var cpi in cpis)
						{
							if (!cpi.Primary)
							{
								var guid = cpi.ProductGUID.ToUpper();
								DateTime dateTime;
								if (DTStorage.GetUtcDateTime(guid, out dateTime))
								{
									if (dateTime > mostRecentEvalDateTime)
									{
										mostRecentEvalDateTime = dateTime;
										mostRecentGuid = guid;
									}
								}
								else if (!hasToday)
								{
									if (DTStorage.GetUtcDateTime("today" + guid, out dateTime))
									{
										hasToday = true;
									}
								}
							}
						}

						if (mostRecentGuid != null)
						{
							uniqueId = mostRecentGuid;
							firstDateTime = mostRecentEvalDateTime;
							GetStop = true;
						}
						else
						{
							// No non-primary date was found, so the primary product's GUID is
							// tried the same way.
							var cpi = C1ProductInfoAttribute.GetPrimary(cpis);
							if (cpi != null)
							{
								mostRecentGuid = cpi.ProductGUID.ToUpper();
								GetStop = DTStorage.GetUtcDateTime(mostRecentGuid, out firstDateTime);
								if (GetStop)
								{
									uniqueId = mostRecentGuid;
								}

								if (!GetStop && !hasToday)
								{
									DateTime time;
									hasToday = DTStorage.GetUtcDateTime("today" + mostRecentGuid, out time);
								}
							}
						}

						// A "today" entry alone sets the flag but leaves uniqueId null, which is
						// handled below.
						if (!GetStop && hasToday)
						{
							GetStop = true;
						}
					}

					if (GetStop)
					{
						DateTime dt = DateTime.Today;

						// With no known product id, "now" becomes DateTime.MaxValue; against a
						// first date of DateTime.MinValue that is about 3,652,058 days, so the
						// evaluation reads as long over.
						if (uniqueId == null)
						{
							dt = DateTime.MaxValue;
						}
						else
						{
							dt = DTStorage.GetCurrentUtcDateTime("today" + uniqueId, DateTime.MaxValue);
						}
						nowDateTime = dt;
					}
				}

				// Registry fallback: a per-user value named by the hash of the type name stores
				// the first-use date as DateTime.ToBinary text; the first call writes today and
				// counts 0, and a later call reads it back, for example 12 days later it counts
				// 12.
				if (!GetStop)
				{
					firstDateTime = DateTime.Today;
					try
					{
						var userKey = Registry.CurrentUser.CreateSubKey(@"Software\VelteNor\UsageData");
						if (userKey != null)
						{
							var rkname = this.Type.ToString().GetHashCode();
							var rkn = rkname.ToString();
							var rkv = userKey.GetValue(rkn);
							if (rkv == null)
							{
								userKey.SetValue(rkn, DateTime.Today.ToBinary().ToString());
							}
							else if (rkv is string)
							{
								firstDateTime = DateTime.FromBinary(long.Parse((string)rkv));
							}
						}
					}
					catch
					{
					}

					nowDateTime = DateTime.Today;

                }

				// TotalDays is truncated toward zero, so a partial day does not count.
				evalDaysElapsed = (int)nowDateTime.Subtract(firstDateTime).TotalDays;
				return evalDaysElapsed;
			}
		}

		/// <summary>
		/// Builds a runtime key from this object's type name plus the tick count of a UTC
		/// timestamp, and saves it in the current license context; ValidateRuntime recognises keys
		/// with this prefix.
		/// </summary>
		internal void SaveEvalRuntimeLicense(Type type)
		{
			var dt = DateTime.UtcNow;
			if (EvaluationDaysLeft < 0)
			{
				// When the evaluation is already over, the stamp is moved back 30 + 30 = 60 days.
				dt = dt.AddDays(-EVAL_DURATION - 30);
			}
			var ns = this.ToString() + dt.Ticks.ToString();
			LicenseManager.CurrentContext.SetSavedLicenseKey(type, ns);
		}

		internal int EvaluationDaysLeft
		{
			get
			{
				return LicenseInfo.EVAL_DURATION - this.EvaluationDaysElapsed;
			}
		}

		/// <summary>
		/// Set by ProviderInfo.Validate when no dialog was shown, so the caller can deal with the
		/// unlicensed state itself.
		/// </summary>
		internal bool ShouldNag
		{
			get;
			set;
		}

		internal bool IsValid
		{
			get
			{
				return this.LicenseStatus == LicenseStatus.Valid;
			}
		}

		internal bool IsExpired
		{
			get
			{
				return this.LicenseStatus == LicenseStatus.Expired;
			}
		}

		internal bool IsLocalHost
		{
			get;
			set;
		}
	}


	internal static class SafeLicenseContext
	{
		/// <summary>
		/// Process-wide map from assembly-qualified type name to runtime key, filled from context
		/// lookups and from every pair in any licenses file that is read.
		/// </summary>
		static Hashtable _savedLicenseKeys = new Hashtable();
		/// <summary>
		/// Assemblies whose context lookup threw once; only a key's presence is checked, not its
		/// value.
		/// </summary>
		static Dictionary<Assembly, bool> _regularMethodFailed = new Dictionary<Assembly, bool>();

		internal static string GetSavedLicenseKey(LicenseContext context, Type type, Assembly resAsm)
		{
			// A cached key is returned without touching the context or any resource again.
			var key = (string)_savedLicenseKeys[type.AssemblyQualifiedName];
			if (key != null)
			{
				return key;
			}

			// The regular LicenseContext.GetSavedLicenseKey call may fail for some assemblies
			// (for example when the resource assembly name cannot be formatted).
			// Once it failed for an assembly, it is not called again for that assembly
			// and the license key is read directly from the embedded .licenses resource.
			try
			{
				// A null resource assembly always goes to the context, since no failure can be
				// recorded for it.
				if (resAsm == null || !_regularMethodFailed.TryGetValue(resAsm, out bool failed)) {
					key = context.GetSavedLicenseKey(type, resAsm);
					if (!string.IsNullOrEmpty(key))
					{
						_savedLicenseKeys[type.AssemblyQualifiedName] = key;
						return key;
					}
				}
			}
			catch (Exception) {
				if (resAsm != null) {
					_regularMethodFailed[resAsm] = true;
				}
            }

			try
			{
				// Runs when the context gave no key or threw; the reader fills the shared cache,
				// and a hit is stored again under this type's name.
				key = GetSavedLicenseKeySafer(context, type, resAsm);
				if (!string.IsNullOrEmpty(key))
				{
					_savedLicenseKeys[type.AssemblyQualifiedName] = key;
					return key;
				}
			}
			catch (Exception)
			{ }
			return null;
		}

		/// <summary>
		/// Tries three sources in turn: the domain's license file, when no resource assembly was
		/// given; the named or entry assembly's embedded resource; or else a scan of loaded
		/// assemblies. The pairs read from whichever source is used are merged into the cache, and
		/// the result is this type's cached key or null.
		/// </summary>
		private static string GetSavedLicenseKeySafer(LicenseContext context, Type type, Assembly resAsm)
		{
			// R506480
			// GetSavedLicenseKey fails to access resources in some cases
			Uri satelliteAssemblyBase = null;
			if (resAsm == null)
			{
				var setup = AppDomain.CurrentDomain.SetupInformation;
				// NOTE: mvid.licenses is not currently supported by .NET so we do not try to access it. U01041
				string file = setup.LicenseFile;
				string baseStr = setup.ApplicationBase;
				// Both the license file and the application base must be known; a relative file
				// name is resolved against the base.
				if (file != null && baseStr != null) satelliteAssemblyBase = new Uri(new Uri(baseStr), file);
			}

			if (satelliteAssemblyBase == null)
			{
				// plan B:
				// copied from ResourceManager.Assembly RetrieveSatelliteAssembly
				// to fix this bug only
				if (resAsm == null)
				{
					resAsm = Assembly.GetEntryAssembly();
				}
				if (resAsm == null)
				{
					var asms = AppDomain.CurrentDomain.GetAssemblies();
					// Reversed so that the most recently loaded assemblies are tried first.
					Array.Reverse(asms);
					foreach (Assembly asm in asms)
					{
						if (!ProviderInfo.IsDynamicAssembly(asm))
						{
							try
							{
								// Turns the escaped code base into a local path and then a bare
								// file name, e.g. "C:\app\Foo.exe" gives "Foo.exe" and the
								// resource "Foo.exe.licenses".
								var local = GetLocalPath(asm.EscapedCodeBase);
								local = new FileInfo(local).Name;
								Stream s = CaseInsensitiveManifestResourceStreamLookup(asm, local + ".licenses");
								if (s != null)
								{
									Deserialize(s, local);
									// Stops at the first assembly with a licenses resource,
									// whether or not it holds this type's key.
									break;
								}
							}
							catch
							{ }
						}
					}
				}
				else
				{
					// U02800: Incorrectly creating licensed controls in dynamic assemblies.
					// Handle dynamic assemblies by skipping them. They cannot have attached licensls files anyway.
					if (!ProviderInfo.IsDynamicAssembly(resAsm))
					{
						// naming convention: <asmfilename>.licenses
						Stream s = null;
						// The manifest module's file name, e.g. "App.exe", names the resource
						// "App.exe.licenses".
						var fname = resAsm.ManifestModule.Name;
						var resName = fname + ".licenses";
						s = CaseInsensitiveManifestResourceStreamLookup(resAsm, resName);
						if (s != null)
						{
							Deserialize(s, fname);
						}
					}
				}
			}
			else
			{
				var stream = OpenRead(satelliteAssemblyBase);
				if (stream != null)
				{
					string[] path = satelliteAssemblyBase.Segments;
					// The last URI segment is the file name; the key passed on is that name
					// without its final extension.
					string resFile = path[path.Length - 1]; // mvid.licenses
					string key = resFile.Substring(0, resFile.LastIndexOf(".")); // mvid

					Deserialize(stream, key);
				}
			}
			return (string)_savedLicenseKeys[type.AssemblyQualifiedName];
		}

		/// <summary>
		/// The fragment is added back because a '#' in a file path is parsed by Uri as a fragment
		/// rather than part of LocalPath.
		/// </summary>
		private static string GetLocalPath(string fileName)
		{
			var uri = new Uri(fileName);
			return uri.LocalPath + uri.Fragment;
		}

		/// <summary>
		/// Looks up a given resource using a case-insensitive comparison of the resource names.
		/// </summary>
		private static Stream CaseInsensitiveManifestResourceStreamLookup(Assembly satellite, string name)
		{
			// did CLR rename the assembly, or lightening rename the assembly, mvid.lightened.dll or mvid.lightened.exe?
			string fileBase = satellite.FullName.Split(',')[0];
			// The first resource matching the name ignoring case, or the assembly's simple name
			// with ".exe.licenses" or ".dll.licenses", is used; with no match the requested name
			// is passed on unchanged.
			string[] mfiles = satellite.GetManifestResourceNames();
			foreach (string m in mfiles)
			{
				if (String.Compare(m, name, StringComparison.OrdinalIgnoreCase) == 0 || // word capitialization is different
					String.Compare(m, fileBase + ".exe.licenses", StringComparison.OrdinalIgnoreCase) == 0 || // GetEntryAssembly always returns an exe file
					String.Compare(m, fileBase + ".dll.licenses", StringComparison.OrdinalIgnoreCase) == 0)
				{
					name = m;
					break;
				}
			}

			return satellite.GetManifestResourceStream(name);
		}

		/// <summary>
		/// Copies every name and key pair into the shared cache, so a later file overwrites keys
		/// from an earlier one.
		/// </summary>
		private static void Deserialize(Stream stream, string key)
		{
			var lfr = new LicensesFileReader(stream);
			if (lfr != null && lfr.IsValid)
			{
				var ht = lfr.GetHashtable();
				foreach (string skey in ht.Keys)
				{
					_savedLicenseKeys[skey] = ht[skey];
				}
			}
		}

		/// <summary>
		/// Reads a licenses stream into memory and walks it with a cursor: fixed header blocks, the
		/// assembly name, then an array of control names and an array of keys that pair by index.
		/// </summary>
		class LicensesFileReader
		{
			string[] _controlNames;
			string[] _licenseKeys;

			string _assemblyName;
			byte[] _buffer = null;
			int _bufferLength = 0;
			int _position = 0;

			bool _isValid = true;

			Dictionary<int, object> _loadedObjects = new Dictionary<int, object>();

			public LicensesFileReader(Stream stream)
			{
				// The whole stream is read into one buffer; parse errors throw out of the
				// constructor, and callers catch them.
				int len = (int)stream.Length;
				_buffer = new byte[len];
				_bufferLength = stream.Read(_buffer, 0, _buffer.Length);

				ParseLicenses();

				_buffer = null;
			}

			public bool IsValid
			{
				get
				{
					return _isValid;
				}
			}

			/// <summary>
			/// Adds the names and keys pair by pair; a repeated control name makes Hashtable.Add
			/// throw.
			/// </summary>
			public Hashtable GetHashtable()
			{
				Hashtable ht = null;
				if (_isValid)
				{
					ht = new Hashtable();
					for (int i = 0; i < _controlNames.Length; i++)
					{
						ht.Add(_controlNames[i] as string, _licenseKeys[i] as string);
					}
				}
				return ht;
			}


			/// <summary>
			/// Spaces are ignored and each two hex digits stand for one byte, so the cursor moves
			/// by half the digit count; "??" marks a byte that may vary.
			/// </summary>
			void Expect(string hexdump)
			{
				string hexstr = hexdump.Replace(" ", string.Empty);
				for (int i = 0; i < hexstr.Length / 2; i++)
				{
					string byteString = hexstr.Substring(i * 2, 2);
					if (byteString == "??")
						continue;
					byte val = byte.Parse(byteString, System.Globalization.NumberStyles.HexNumber);
					byte ch = _buffer[_position + i];
				}
				_position += hexstr.Length / 2;
			}
			/// <summary>
			/// Up to three bytes: each byte above 127 pulls in the next, ORed in at shifts of 7 and
			/// 14, e.g. 0x85 0x01 gives 133.
			/// </summary>
			int ReadVariableLengthInteger()
			{
				int result = ReadByte();
				if (result > 127)
				{
					var res2 = ReadByte();
					result |= ((res2) << 7);
					if (res2 > 127)
					{
						var res3 = ReadByte();
						result |= ((res3) << 14);
					}

					// these 3 bytes is the same as WriteVariableLengthInteger
					// was also 3 bytes on .NET 2, .NET 3.0, and SL3; 
				}
				return result;
			}

			byte ReadByte()
			{
				byte result = _buffer[_position];
				_position++;
				return result;
			}

			/// <summary>
			/// Four bytes, little-endian.
			/// </summary>
			int ReadInt()
			{
				int result = _buffer[_position]
					| _buffer[_position + 1] << 8
					| _buffer[_position + 2] << 16
					| _buffer[_position + 3] << 24;
				_position += 4;
				return result;
			}

			void RegisterLoadedObject(int objectid, object obj)
			{
				_loadedObjects[objectid] = obj;
			}

			object GetObjectReference(int objectid)
			{
				return _loadedObjects[objectid];
			}

			/// <summary>
			/// A tag byte and a 4-byte id come first: tag 9 returns the string already registered
			/// under that id, and tag 6 reads a length-prefixed UTF-8 string and registers it; any
			/// other tag throws.
			/// </summary>
			string ReadString()
			{
				int type = ReadByte();
				int id = ReadInt();
				if (type == 9)
				{
					return (string)GetObjectReference(id);
				}
				else if (type == 6)
				{
					int count = ReadVariableLengthInteger();
					string result = new string(System.Text.Encoding.UTF8.GetChars(_buffer, _position, count));
					_position += count;

					RegisterLoadedObject(id, result);

					return result;
				}
				throw new Exception("invalid file");
			} // ReadString


			/// <summary>
			/// Skips one marker byte, reads the array's id and element count, then that many
			/// strings, and registers the finished array under its id.
			/// </summary>
			string[] ReadStringArray()
			{
				Expect("10");
				int type = ReadInt();
				int count = ReadInt();
				List<string> list = new List<string>();
				for (int i = 0; i < count; i++)
				{
					string element = ReadString();
					list.Add(element);
				}
				var result = list.ToArray();
				RegisterLoadedObject(type, result);

				return result;
			}

			/// <summary>
			/// The fixed blocks and the two arrays must consume exactly the bytes read from the
			/// stream; any other length throws.
			/// </summary>
			void ParseLicenses()
			{
				Expect("00010000 00ffffff ff010000 00000000");
				Expect("00100100 00000200 0000             ");
				_assemblyName = ReadString();
				Expect("           090300 00000403 0000001c");

				Expect("53797374 656d2e43 6f6c6c65 6374696f");
				Expect("6e732e48 61736874 61626c65 07000000");
				Expect("0a4c6f61 64466163 746f7207 56657273");
				Expect("696f6e08 436f6d70 61726572 10486173");
				Expect("68436f64 6550726f 76696465 72084861");
				Expect("73685369 7a65044b 65797306 56616c75");
				Expect("65730000 03030005 050b081c 53797374");
				Expect("656d2e43 6f6c6c65 6374696f 6e732e49");
				Expect("436f6d70 61726572 24537973 74656d2e");
				Expect("436f6c6c 65637469 6f6e732e 49486173");
				Expect("68436f64 6550726f 76696465 7208ec51");
				Expect("383f??00 00000a0a ??000000 09040000");
				Expect("00090500 0000");
				_controlNames = ReadStringArray();
				_licenseKeys = ReadStringArray();

				Expect("0b");

				if (_position != _bufferLength)
				{
					throw new Exception("LicenseFileReader5");
				}
			} // ParseLicenses

		} // LicensesFileReader

		/// <summary>
		/// Opens the URI through WebClient with the default credentials, so file and http locations
		/// are both handled.
		/// </summary>
		private static Stream OpenRead(Uri resourceUri)
		{
			WebClient webClient = new WebClient();
			webClient.Credentials = CredentialCache.DefaultCredentials;
			return webClient.OpenRead(resourceUri.ToString());
		}
	}


}
