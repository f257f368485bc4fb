/*
 * A LicenseProvider whose GetLicense calls Validate, which checks design-time use against the
 * installed license and runtime use against a saved runtime key. When the license is not valid it
 * decides whether to show the about box as a reminder and whether to throw LicenseException once
 * the evaluation has run out. The static _nagged flag limits the reminder to once per process. At
 * design time, PersistentNagFlag also limits it to once per type per day through an interned
 * string and a per-user registry value. Helpers find library types and assemblies, detect
 * localhost requests and design-time hosts, and hash strings for the registry names.
 */
using System;
using System.Reflection;
using System.Reflection.Emit;
using System.Windows.Forms;
using Microsoft.Win32;
using System.IO;
using System.ComponentModel;
using System.Security;
using System.Security.Permissions;
using System.Text;
using System.Threading;
using System.Resources;

namespace C1.Util.Licensing
{
	internal class ProviderInfo : LicenseProvider
	{
		public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions)
		{
			return ProviderInfo.Validate(type, instance);
		}

		internal static LicenseInfo Validate(Type type, object instance)
		{
			return Validate(type, instance, true);
		}

		internal static LicenseInfo Validate(Type type, object instance, bool showNagDialog)
		{
            return Validate(type, instance, showNagDialog, true);
        }

		/// <summary>
		/// The entry name is a hash of "nag_" plus the type's assembly-qualified name, and the
		/// value is a hash of today's date, so a stored value matches only on the day it was
		/// written.
		/// </summary>
		private class PersistentNagFlag
		{
			private const string usageKey = @"Software\VelteNor\UsageData";
			private bool internPersisted = false;
			private bool registryPersisted = false;
			private string entry;
			private string value;
			private string intern;

			internal PersistentNagFlag(Type type, string unique = null)
			{
				entry = ComputeHash(string.Format("nag_{0}", type.AssemblyQualifiedName) + (unique != null ? unique : "")).ToString();
				value = ComputeHash(DateTime.Today.ToBinary().ToString()).ToString();
				intern = entry + value;
			}

			internal bool AlreadyNaggedToday()
			{
				bool retval = false;
				try
				{
					// string.IsInterned gives null unless the string was interned earlier in this
					// process, so a hit means a flag was already set here.
					internPersisted = retval = !string.IsNullOrEmpty((string)string.IsInterned(intern));
					if (!retval)
					{
						using (RegistryKey key = Registry.CurrentUser.OpenSubKey(usageKey, false))
						{
							if (key != null)
							{
								string result = key.GetValue(entry) as string;
								registryPersisted = retval = result == value;
							}
						}
					}
				}
				catch
				{ }
				return retval;
			}

			/// <summary>
			/// Interning records the flag for this process, and the registry write is skipped when
			/// the value was already found there.
			/// </summary>
			internal void SetNagFlag()
			{
				if (!internPersisted)
				{
					string.Intern(intern);

					if (!registryPersisted)
					{
						try
						{
							using (RegistryKey key = Registry.CurrentUser.CreateSubKey(usageKey))
							{
								if (key.GetValue(entry) as string != value)
								{
									key.SetValue(entry, value);
								}
							}
							registryPersisted = true;
						}
						catch
						{ }
					}
				}
			}
		}

		internal static LicenseInfo Validate(Type type, object instance, bool showNagDialog, bool useAppDomainTest)
        {
            // Set again on every call, so the caller's choice replaces any earlier failure
            // recorded by IsDesignTime.
            _skipDomainManagerTest = !useAppDomainTest;
			var cxt = LicenseManager.CurrentContext;
			var designTime = IsDesignTime(cxt);
			var licInfo = designTime ? ValidateDesigntime(type, cxt) : ValidateRuntime(type, cxt);

			if (!licInfo.IsValid)
			{
				if (designTime)
				{
					if (cxt.UsageMode == LicenseUsageMode.Runtime)
					{
						// let them open the control to start their evaluation
						_nagged = true;
					}
				}
				else
				{
					if (IsLocalHost(instance))
					{
						// let them do anything on localhost
						_nagged = true;
						licInfo.IsLocalHost = true;
					}
				}

				// At runtime, a machine-wide registry key together with a valid installed license
				// suppresses the reminder.
				if (!designTime && !_nagged)
				{
					try
					{
						string runtimeLicenseCheckKey = @"Software\VelteNor\RuntimeLicenseCheck";
						using (RegistryKey key = Registry.LocalMachine.OpenSubKey(runtimeLicenseCheckKey, false))
						{
							if (key != null && ProviderInfo.ValidateDesigntime(type, cxt).IsValid)
							{
								_nagged = true;
							}
						}
					}
                    catch { }
                }
			}
			
			if (!licInfo.IsValid)
			{
				if (!_nagged)
				{
					// A LicenseException thrown from Nag is caught here, which resets _nagged so
					// the branch below still runs.
					if (showNagDialog && Environment.UserInteractive)
					{
						try
						{
							_nagged = true;
							ProviderInfo.Nag(type, licInfo, designTime);
						}
						catch
						{
							_nagged = false;
						}
					}

					if (!_nagged)
					{
						// No dialog was shown, so the state is left for the caller; at runtime,
						// for example, 2 days over with the flag set throws.
						licInfo.ShouldNag = true;
						_nagged = true;
						if (designTime)
						{
							if ((licInfo.EvaluationDaysLeft < 0) || licInfo.GetStop)
							{
								if (licInfo.GetStop)
								{
									licInfo.SaveEvalRuntimeLicense(type);
								}
							}
						}
						if (!designTime && licInfo.EvaluationDaysLeft < 0 && licInfo.GetStop)
						{
							throw new LicenseException(licInfo.Type);
						}
					}
				}
				else if ((licInfo.EvaluationDaysLeft < 0) || licInfo.GetStop)
				{
					if (designTime)
					{
						if (licInfo.GetStop)
						{
							licInfo.SaveEvalRuntimeLicense(type);
						}
					}
					if (licInfo.EvaluationDaysLeft < 0 && licInfo.GetStop)
					{
						throw new LicenseException(licInfo.Type);
					}
				}
			}
			return licInfo;
		}

		internal static void _doBreak()
		{
		}
		
		internal static void Nag(Type type, LicenseInfo li, bool designTime)
		{
			// no control is specified nag only once per type

			int evalDaysLeft = li.EvaluationDaysLeft;
			// In the last 5 days the once-per-day limit is lifted when the flag is set: 3 days
			// left is not above 5, so the dialog shows every time.
			int stop = li.GetStop ? 5 : 0;

			var nagFlag = new PersistentNagFlag(type);
			if (evalDaysLeft > stop && nagFlag.AlreadyNaggedToday())
			{ 
				return;
			}

			ShowAboutBox(type, li, designTime);

			if (li != null && !li.IsValid && li.GetStop)
			{
				if (designTime)
				{
					li.SaveEvalRuntimeLicense(type);
					if (li.IsExpired || li.EvaluationDaysLeft <= 0)
					{
						throw new LicenseException(li.Type);
					}
				}
				else
				{
					if (li.EvaluationDaysLeft <= 0)
					{
						throw new LicenseException(li.Type);
					}
				}
			}

			// The daily flag is only recorded at design time.
			if(designTime)
                nagFlag.SetNagFlag();
		}

		/// <summary>
		/// Only a calling assembly that carries the product attribute is trusted; its key must name
		/// a product code listed on the type's assembly.
		/// </summary>
		internal static LicenseInfo Validate(Type type, object instance, Assembly callingAsm, string runtimeKey)
		{
			if (ProviderInfo.IsC1Assembly(callingAsm))
			{
				try
				{
					var pl = new ProductLicense();
					pl.RuntimeKey = runtimeKey;

					var cpis = type.Assembly.GetCustomAttributes(typeof(C1ProductInfoAttribute), true);
					foreach (C1ProductInfoAttribute cpi in cpis)
					{
						if (cpi.ProductCode == pl.ProductCode)
						{
							return new LicenseInfo(type, LicenseStatus.Valid, pl);
						}
					}
				}
				catch
				{ }
			}
			return new LicenseInfo(type, LicenseStatus.Unlicensed);
		}

		/// <summary>
		/// A valid installed license stores its runtime key in the context so that it can be saved
		/// for runtime use.
		/// </summary>
		internal static LicenseInfo ValidateDesigntime(Type type, LicenseContext context)
		{
			var pl = ProductLicense.GetInstalledLicense(type);
			if (pl == null)
			{
				return new LicenseInfo(type, LicenseStatus.Unlicensed);
			}

			if (pl.IsExpired)
			{
				return new LicenseInfo(type, LicenseStatus.Expired, pl);
			}

			if (context != null)
			{
				context.SetSavedLicenseKey(type, pl.RuntimeKey);
			}
			
			return new LicenseInfo(type, LicenseStatus.Valid, pl);
		}

		/// <summary>
		/// The entry assembly is searched first, then every non-dynamic loaded assembly, most
		/// recent first.
		/// </summary>
		internal static LicenseInfo ValidateRuntime(Type type, LicenseContext context)
		{
			Assembly resAsm = Assembly.GetEntryAssembly();
			var runtimeKey = SafeLicenseContext.GetSavedLicenseKey(context, type, resAsm);

			if (runtimeKey == null)
			{
				var asms = AppDomain.CurrentDomain.GetAssemblies();
				Array.Reverse(asms);
				foreach (Assembly asm in asms)
				{
					if (!IsDynamicAssembly(asm))
					{
						runtimeKey = SafeLicenseContext.GetSavedLicenseKey(context, type, asm);
						if (runtimeKey != null) break;
					}
				};
			}

			// Without a key, elapsed days are estimated from how long ago the entry assembly's
			// file was last written, as an absolute difference.
			if (runtimeKey == null)
			{
				var r = new LicenseInfo(type, LicenseStatus.Unlicensed);
				if (resAsm != null)
				{
					try
					{
						if (resAsm.Location != null && File.Exists(resAsm.Location))
						{
							var createTimeUtc = File.GetLastWriteTimeUtc(resAsm.Location);
							var nowUtc = DateTime.UtcNow;
							var ts = nowUtc.Subtract(createTimeUtc).Duration();
							r.evalDaysElapsed = ts.Days;
							if (r.EvaluationDaysLeft < 0)
							{
								r.GetStop = true;
							}
						}
					}
					catch
					{ }
				}
				return r;
			}
			else
			{
				// If building the license from the key throws, the key is checked below as an
				// evaluation key instead.
				try
				{
					var pl = new ProductLicense();
					pl.RuntimeKey = runtimeKey;
					return new LicenseInfo(type, LicenseStatus.Valid, pl);
				}
				catch
				{ }

				var licInfo = new LicenseInfo(type, LicenseStatus.Unlicensed);
				// A key starting with LicenseInfo's type name is one written by
				// SaveEvalRuntimeLicense; its numeric suffix dates the evaluation, and an
				// unreadable suffix leaves the days at int.MaxValue.
				if (runtimeKey.StartsWith(licInfo.ToString()))
				{
					licInfo.GetStop = true;
					licInfo.evalDaysElapsed = int.MaxValue;
					var subStr = runtimeKey.Substring(licInfo.ToString().Length);
					long tstamp = 0;
					if (long.TryParse(subStr, out tstamp))
					{
						var nowUtc = DateTime.UtcNow;
						var ts = nowUtc.Subtract(DateTime.FromBinary(tstamp));
						licInfo.evalDaysElapsed = ts.Duration().Days;
					}

				}
				return licInfo;
			}
		}

		[Obfuscation(Exclude = true)]
		internal static void ShowAboutBox(object instance)
		{
			var type = ProviderInfo.GetC1Type(instance);
			if (type != null)
			{
				ShowAboutBox(type, null);
			}
		}

		// Show without having to know the C1 type
		private static void ShowAboutBox(Type type, LicenseInfo licInfo)
		{
			using (AboutForm af = new AboutForm(type, licInfo))
			{
				af.ShowDialog();
			}
		}

		internal static void ShowAboutBox(Type type, LicenseInfo licInfo, bool designTime)
		{
			using (AboutForm af = new AboutForm(type, licInfo, designTime))
			{
				af.ShowDialog();
			}
		}

		/// <summary>
		/// Walks from the instance's type up to, but not including, object and returns the first
		/// type whose assembly carries the product attribute.
		/// </summary>
		internal static Type GetC1Type(object instance)
		{
			for (Type t = instance.GetType(); t != null && t != typeof(object); t = t.BaseType)
			{
				if (ProviderInfo.IsC1Assembly(t.Assembly))
				{
					return t;
				}
			}
			return null;
		}

		/// <summary>
		/// Matches by simple class name, so an attribute named C1ProductInfoAttribute from any
		/// assembly counts.
		/// </summary>
		private static bool IsC1Assembly(Assembly asm)
		{
			foreach (object o in asm.GetCustomAttributes(false))
			{
				if (o.GetType().Name == "C1ProductInfoAttribute")
					return true;
			}
			return false;
		}

		private static bool IsLocalHost(object obj)
		{
			try
			{
				var memberPath = "Context.Request.Url";
                var f = BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic;
				foreach (var memberName in memberPath.Split('.'))
				{
					if (obj != null)
					{
						var info = obj.GetType().GetProperty(memberName, f);
						if (info != null)
						{
							obj = info.GetValue(obj, null);
						}
					}
				}

				if (obj != null)
				{
                    return obj.ToString().StartsWith("http://localhost", StringComparison.OrdinalIgnoreCase);
                }
			}
			catch
			{ }
			return false;
		}

		/// <summary>
		/// Design mode wins outright; otherwise the host's domain manager is checked, and a first
		/// exception turns that check off.
		/// </summary>
		private static bool IsDesignTime(LicenseContext context)
		{
			if (context.UsageMode == LicenseUsageMode.Designtime)
			{
				return true;
				// VS2010:
				// Some aggressive object cache framework (SubSonique?) call 
				// LicenseManager.IsValid in a separate thread to check expiration dates.
				// The primary thread is constructing the instance and calls LicenseManager.Validate
				// which calls our GetLicense providing LicenseUsageMode.Designtime.
				// The separate thread could get LicenseUsageMode.Runtime since LicenseManager.CurrentContext 
				// is determined (a) by Thread.CurrentContext or when its not set (b) 
				// by looking at current stacktrace.
			}

			if (!_skipDomainManagerTest)
			{
				try
				{
					return IsMsIdeDomainManager();
				}
                catch
				{
					_skipDomainManagerTest = true;
				}
            }
            return false;
		}

		/// <summary>
		/// Recognises design hosts by the text of the current domain manager, matching the listed
		/// name prefix and suffix or the one exact name.
		/// </summary>
		private static bool IsMsIdeDomainManager()
		{
			// VS2010: LicenseUsageMode is not reliable: see comment above
			// VS2010: use AppDomain.DomainManager instead
			if (Environment.Version.Major >= 2)
			{
				var dm = AppDomain.CurrentDomain.DomainManager;
				if (dm != null)
				{
					var s = dm.ToString();
					return (s.StartsWith("Microsoft.VisualStudio.") && s.EndsWith(".VsAppDomainManager")) ||
								 (s == "Microsoft.Expression.DesignHost.Isolation.Primitives.ProcessAppDomainManager");
				}
			}

			return false;
        }

        /// <summary>
        /// Dynamic assemblies have no embedded resources to search, so callers skip them.
        /// </summary>
        internal static bool IsDynamicAssembly(Assembly asm)
		{
			if (asm is AssemblyBuilder)
				return true;

			Type asmType = asm.GetType();
			// AssemblyBuilder is public in .NET but not in Mono
			if (asmType.FullName == "System.Reflection.Emit.InternalAssemblyBuilder")
				return true;
			return false;
		}

		/// <summary>
		/// Process-wide: once set, later invalid types in the same process skip the dialog.
		/// </summary>
		private static bool _nagged = false;
		private static bool _skipDomainManagerTest;

		private static int ComputeHash(string strval)
		{
			if (string.IsNullOrEmpty(strval))
				return 0;
			return ComputeHash(Encoding.UTF8.GetBytes(strval));
		}

		/// <summary>
		/// One-at-a-time hash over the bytes in unsigned arithmetic that wraps; the final cast can
		/// give a negative int, so names built from it may start with '-'.
		/// </summary>
		private static int ComputeHash(byte[] val)
		{
			// https://stackoverflow.com/questions/1660701/checksum-for-a-string
			// http://en.wikipedia.org/wiki/Jenkins_hash_function (one at a time)
			uint chksum = 0;
			foreach (byte chr in val)
			{
				chksum += chr;
				chksum += (chksum << 10);
				chksum ^= (chksum >> 6);
			}
			chksum += (uint)(chksum << 3);
			chksum ^= (uint)(chksum << 11);
			chksum += (uint)(chksum << 15);

			return (int)chksum;
		}
	}
}
