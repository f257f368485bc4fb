namespace C1.Util.Licensing
{
	using System;
	using System.Runtime.InteropServices;
	using System.IO;
	using System.Text;
	using System.Security;
	using System.Security.Cryptography;
	using System.Threading;
	using Microsoft.Win32;

	internal static class DTStorage
	{
		[DllImport("Kernel32.dll", CharSet = CharSet.Auto, SetLastError = true)]
		private static extern bool GetVolumeInformation(string rootPath,
			  StringBuilder volumeName,
			  int volumeNameSize,
			  out UInt32 volumeSerialNumber,
			  out UInt32 maximumComponentLength,
			  out UInt32 fileSystemFlags,
			  StringBuilder fileSystemName,
			  int fileSystemNameSize);

		private const int prefixLength = 201;

		private const string storageRegPath = @"Software\VelteNor\UsageData";
		private const string storageFilePath = @"\GrapeCity\Entropy";

		// get the volume serial number associated with the drive that contains the windows system files.
		private static string GetVolumeSerialNumber()
		{
			uint serialNum = 0, retrn = 0;
			String sysDir = Directory.GetDirectoryRoot(Environment.GetFolderPath(Environment.SpecialFolder.System));
			string result = null;
			try
			{
				// When the volume query fails or throws, the machine name is used as the seed.
				// Records then stay valid only as long as the same seed source keeps working.
				result = GetVolumeInformation(sysDir, null, 0, out serialNum, out retrn, out retrn, null, 0) ? serialNum.ToString("X") : Environment.MachineName;
			}
			catch
			{
				result = Environment.MachineName;
			}
			return result;
		}

		/// <summary>
		/// begin standard fail/success removal policy
		/// </summary>
		internal static void Marvin(DateTime marvin, object interest)
		{
			C1ProductInfoAttribute product = null;
		
			if (interest is Type || interest == null)
			{
				product = C1ProductInfoAttribute.GetPrimary((Type)interest);
			}
			else if (interest is string)
			{
				string[] propVals = ((string)interest).Split(';');
				// The string form needs at least two ';'-separated parts; fewer throws
				// IndexOutOfRangeException.
				product = new C1ProductInfoAttribute(propVals[0], propVals[1]);
			}
			if (product != null)
			{
				if (marvin.Date == DateTime.FromBinary(616881312000000000L))
				{
					// Each product owns two names: the encoded GUID and the encoded "today" +
					// GUID. Both are removed from the registry and from the file folder.
					string[] files = new string[] { DTStorage.Base64Encode(product.ProductGUID), DTStorage.Base64Encode("today" + product.ProductGUID) };
					// obliterate resgistry from existence
					try
					{
						// Opened writable because values are deleted. A missing key is simply
						// skipped.
						using (RegistryKey storageKey = Registry.CurrentUser.OpenSubKey(storageRegPath, true))
						{
							if (storageKey != null)
							{
								foreach (var item in files)
								{
									try
									{
										// Missing values throw, and that is ignored so the
										// remaining name is still tried.
										storageKey.DeleteValue(item);
									}
									catch
									{
									}
								}
							}
						}
					}
					catch { }
					// obliterate file stream from existence
					foreach (var item in files)
					{
						try
						{
							var absoluteFilename = DTStorage.GetFilePath(item);
							if (System.IO.File.Exists(absoluteFilename))
							{
								System.IO.File.Delete(absoluteFilename);
							}
						}
						catch
						{
						}
					}
				}
			}
		}

		#region file stream utilities
		private static void WriteToFileStream(string fileName, string value)
		{
			int reatries = 5;
			do
			{
				try
				{
					FileMode fmode = FileMode.OpenOrCreate;
					if (File.Exists(fileName))
					{
						// OpenOrCreate | Truncate evaluates to Truncate, so an existing file is
						// emptied and shorter content leaves no old tail.
						fmode |= FileMode.Truncate;
					}
					FileStream fileStream = File.Open(fileName, fmode,FileAccess.ReadWrite, FileShare.None);
					if (fileStream != null)
					{
						reatries = 0;
						var content = System.Text.Encoding.UTF8.GetBytes(value);
						fileStream.Write(content, 0, content.Length);
						fileStream.Close();
					}
				}
				catch (IOException ex)
				{
					// Only sharing conflicts are retried, up to five attempts with 100 ms between
					// them. Any other IOException is rethrown at once.
					reatries = ex.Message.Contains("another process") ? reatries - 1 : 0;
					if (reatries > 0)
					{
						Thread.Sleep(100);
					}
					else
					{
						throw ex;
					}
				}
			} while (reatries > 0);
		}

		private static string ReadFromFileStream(string fileName)
		{
			string content = null;
			int reatries = 5;
			do
			{
				try
				{
					content = File.ReadAllText(fileName);
					if (content != null && content.Length > 0)
					{
						reatries = 0;
					}
				}
				catch(IOException ex)
				{
					reatries = ex.Message.Contains("another process") ? reatries - 1 : 0;
					if (reatries > 0)
					{
						Thread.Sleep(100);
					}
					else
					{
						throw ex;
					}
				}
			} while (reatries > 0);
			return content;
		}

		private static string GetFilePath(string filename)
		{
			return GetFilePath(filename, false);
		}

		private static string GetFilePath(string filename, bool forceDirectory)
		{
			string fileName = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + storageFilePath;
			try
			{
				DirectoryInfo dirInfo = new DirectoryInfo(fileName);
				if (!dirInfo.Exists)
				{
					if (forceDirectory)
					{
						dirInfo.Create();
						// Attributes are set only when the directory is first created.
						dirInfo.Attributes = FileAttributes.Hidden | FileAttributes.Directory | FileAttributes.NotContentIndexed;
					}
				}
				fileName = fileName + "\\" + filename;
			}
			catch
			{
				// On failure the path is null, and callers' File.Exists and FileInfo calls then
				// see no file or throw.
				fileName = null;
			}
			return fileName;
		}
		#endregion

		/// <summary>
		/// base64 encode a string
		/// </summary>
		private static string Base64Encode(string content)
		{
			// remove = as appropriate
			return System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(content)).TrimEnd(new char[] { '=' });
		}

		/// <summary>
		/// base64 encode the payload
		/// </summary>
		/// <param name="payload">the string to encode</param>
		private static string Encode(string content, string payload)
		{
			return System.Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(payload)).TrimEnd(new char[] { '=' });
		}

		/// <summary>
		/// base64 decode the payload
		/// </summary>
		private static string Base64Decode(string content, string payload)
		{
			// Base64 length must be a multiple of four, so the '=' stripped on encode is restored
			// here. For a 10-character payload, (10 + 3) & ~3 = 12, which adds two '='.
			payload = payload.PadRight(payload.Length + 3 & ~3, '=');
			return System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(payload));
		}

		private static string RandomPi(int len)
		{
			double Pi = Math.PI;
			StringBuilder content = new StringBuilder();
			// The starting digit offset depends on the current second, so the noise differs
			// between saves.
			int index = DateTime.UtcNow.Second;
			while (content.Length < len)
			{
				string series = Pi.ToString();
				int startIndex = (index % 15);
				// Keeps at least three characters available for Substring, so a short ToString
				// result cannot make startIndex run past the end.
				if (startIndex > series.Length - 3)
				{
					startIndex = series.Length - 3;
				}
				content.Append(Pi.ToString().Substring(startIndex));

				Pi += Math.PI;
				index++;   
			}
			// The Base64 result is longer than len, so Encode always has more than prefixLength
			// characters of noise to split.
			return Base64Encode(content.ToString());
		}

		/// <summary>
		/// reverse the string
		/// </summary>
		private static string Reverse(string content)
		{
			char[] carr = content.ToCharArray();
			for (int loop = 0; loop < content.Length / 2; loop++)
			{
				char temp = carr[loop];
				carr[loop] = carr[carr.Length - 1 - loop];
				carr[carr.Length - 1 - loop] = temp;
			}
			return new string(carr);
		}

		/// <summary>
		/// hide the reversed content between noise, prefixed with its length
		/// </summary>
		private static string Encode(string content)
		{
			// The first three characters are the content length in zero-padded digits, which
			// Decode reads back. Content of 999 characters or more no longer fits in three digits.
			string prefix = content.Length.ToString("000") +
				RandomPi(content.Length + prefixLength + 500);

			// The reversed content starts at offset prefixLength. For content of 40 characters,
			// the result is 201 prefix characters, then the 40 reversed characters, then the
			// remaining noise.
			content = prefix.Substring(0, prefixLength) + Reverse(content) + prefix.Substring(prefixLength);

			return content;
		}

		/// <summary>
		/// decode
		/// </summary>
		private static string Decode(string content)
		{
			int len = 0;
			if (content.Length < 3)
			{
				return null;
			}
			if (Int32.TryParse(content.Substring(0, 3), out len))
			{
				// When the length prefix does not parse, or the string is too short to hold that
				// many characters after the prefix, the input is returned unchanged. That value
				// then fails the comparison with the registry copy.
				if (content.Length > len + prefixLength)
				{
					content = content.Substring(prefixLength, len);
					content = Reverse(content);
				}
			}
			return content;
		}
		/// <summary>
		/// Save a datetime to local storage; with a pair of records 1) file system creation date 2) registry userdata
		/// </summary>
		/// <param name="key">the storage locaiton/name</param>
		/// <param name="timeData">time we're saving</param>
		internal static bool SaveUtcDateTime(string key, DateTime timeData)
		{
			return SaveUtcDateTime(key, timeData, null);
		}

		/// <summary>
		/// Save a datetime to local storage; with a pair of records 1) file system creation date 2) registry userdata
		/// </summary>
		/// <param name="key">the storage locaiton/name</param>
		/// <param name="timeData">time we're saving</param>
		/// <param name="payload">extended data</param>
		internal static bool SaveUtcDateTime(string key, DateTime timeData, string payload)
		{
			return SaveUtcDateTime(key, timeData, payload, false);
		}

		/// <summary>
		/// Save a datetime to local storage; with a pair of records 1) file system creation date 2) registry userdata
		/// </summary>
		/// <param name="key">the storage locaiton/name</param>
		/// <param name="timeData">time we're saving</param>
		/// <param name="payload">extended data</param>
		/// <param name="forceCreationTime">resets the file time when updating the content</param>
		internal static bool SaveUtcDateTime(string key, DateTime timeData, string payload, bool forceCreationTime)
		{
			bool success = false;
			string fileKey = Base64Encode(key);
			// The stored text is "serial;binary" or "serial:payload;binary". A payload containing
			// ';' gives more than two parts on read, and the value is then rejected.
			string content = DTStorage.Encode(fileKey, GetVolumeSerialNumber() + (payload == null ? ";" : ":" + payload + ";") + timeData.ToBinary().ToString());
			try 
			{
				using (RegistryKey storageKey = Registry.CurrentUser.CreateSubKey(storageRegPath))
				{
					{
						if (storageKey != null)
						{
							// The registry copy is written before the file. If the file write
							// fails, the two copies disagree and the next read returns no time.
							storageKey.SetValue(fileKey, content);

							string fileName = DTStorage.GetFilePath(fileKey, true);
							// The file creation time is stamped only when the file is new, or when
							// forced. Later saves keep the original creation time, which
							// GetUtcDateTime compares against.
							bool forceWriteTime = !File.Exists(fileName) | forceCreationTime;

							WriteToFileStream(fileName, Encode(content));

							if (forceWriteTime)
							{
								File.SetCreationTimeUtc(fileName, timeData);
							}
							success = true;
						}
					}
				}
			}
			catch
			{
				success = false;
			}
			return success;
		}

		/// <summary>
		/// Decode a datetime value from local storage.
		/// </summary>
		/// <param name="key">the storage locaiton/name</param>
		/// <param name="timeData">time we're getting</param>
		internal static bool GetUtcDateTime(string key, out DateTime timeData)
		{
			string payload;
			return GetUtcDateTime(key, out timeData, out payload);
		}

		/// <summary>
		/// Decode a datetime value from local storage.
		/// </summary>
		/// <param name="key">the storage locaiton/name</param>
		/// <param name="timeData">time we're getting</param>
		/// <param name="payload">extended data</param>
		internal static bool GetUtcDateTime(string key, out DateTime timeData, out string payload)
		{
			bool success = true;
			DateTime timeData2 = DateTime.MaxValue;
			timeData = DateTime.MinValue;
			payload = null;
			string fileKey = Base64Encode(key);
			string regKeyValue = null;
			try
			{
				string encodedData = null;
				string fileData = null;
				using (RegistryKey storageKey = Registry.CurrentUser.OpenSubKey(storageRegPath))
				{
					if (storageKey != null)
					{
						regKeyValue = storageKey.GetValue(fileKey) as string;
					}
				}
				// parity or mirror bit compare
				{
					string fileName = DTStorage.GetFilePath(fileKey);
					{
						FileInfo fileInfo = new FileInfo(fileName);
						// A file whose creation time is later than its last write time is treated
						// as absent. Its content is not read.
						if (fileInfo.Exists && fileInfo.CreationTimeUtc <= fileInfo.LastWriteTimeUtc)
						{
							fileData = Decode(ReadFromFileStream(fileName));
							timeData2 = fileInfo.CreationTimeUtc;
						}
						success = regKeyValue != null || fileData != null;
						// Both copies must be identical before anything is decoded. When both are
						// null, encodedData stays null and no time is returned.
						if (regKeyValue == fileData)
						{
							encodedData = regKeyValue;
						}
						if (encodedData != null && encodedData.Length > 0)
						{
							string seed = GetVolumeSerialNumber();
							encodedData = Base64Decode(fileKey, encodedData);
							// The decoded text must be longer than the seed plus one separator to
							// hold any time.
							if (encodedData != null && encodedData.Length > seed.Length + 1)
							{
								string[] decodedData = encodedData.Split(';');
								encodedData = null;
								if (decodedData.Length == 2)
								{
									string[] customData = decodedData[0].Split(':');
									if (customData.Length == 2)
									{
										payload = customData[1];
										decodedData[0] = customData[0];
									}
									// The record is accepted only on the machine whose volume
									// serial, or fallback name, matches.
									if (decodedData[0] == seed)
									{
										encodedData = decodedData[1];
									}
								}
							}
							if (encodedData != null && encodedData.Length > 0)
							{
								long ticks;
								if (long.TryParse(encodedData, out ticks))
								{
									DateTime time = DateTime.FromBinary(ticks);
									// The stored time is accepted only when it is not earlier than
									// the file's creation time. When there is no readable file,
									// timeData2 is MaxValue, so no stored time passes this check.
									if (time >= timeData2)
									{
										timeData = time;
									}
								}
							}
						}
					}
				}
			}
			catch
			{
				timeData = DateTime.MinValue;
				// When storage throws, the caller gets success with MinValue rather than a
				// failure.
				success = true; // cannot trust storage to return to second evaluation ... proceed with optimistic time... 
			}
			return success;
		}

		/// <summary>
		/// run the clock and return a refreshed value for "now" and save it in persistent store.
		/// </summary>
		/// <param name="key">the storage locaiton/name</param>
		/// <param name="defaultTime">the default to return if not found</param>
		internal static DateTime GetCurrentUtcDateTime(string key, DateTime defaultTime)
		{
			DateTime timeData = DateTime.MinValue;
			DateTime timeNow = DateTime.UtcNow;
			if (GetUtcDateTime(key, out timeData))
			{
				// The stored time is advanced to now only when it lies at or before the current
				// clock and was actually found. A stored time in the future falls through to the
				// default.
				if (timeData <= timeNow && timeData > DateTime.MinValue)
				{
					SaveUtcDateTime(key, timeNow);
					timeData = timeNow;
					return timeData;
				}
			}
			// caller is responsible to call DTStorage.SaveUtcDateTime(ProductInfoAttribute.UsageDataKey, DateTime);
			timeData = defaultTime;

			bool success = true;
			bool test2 = true;
			string fileKey = Base64Encode(key);
			try
			{
				using (RegistryKey storageKey = Registry.CurrentUser.OpenSubKey(storageRegPath))
				{
					success = false;
					if (storageKey != null)
					{
						string regKeyValue = storageKey.GetValue(fileKey) as string;
						success = regKeyValue != null && regKeyValue.Length > 0;
					}
				}
				test2 = File.Exists(DTStorage.GetFilePath(fileKey));
			}
			catch
			{
				// we don't need to promise erroneous data has been stored
				success = true;
				test2 = true;
			}
			// A fresh record starting now is written only when neither the registry value nor the
			// file exists. If either one is present but unreadable, defaultTime is returned and
			// nothing is saved.
			if (!success && !test2)
			{
				timeData = timeNow;
				SaveUtcDateTime(key, timeData);
			}
			return timeData;
		}
	}
}
