using System;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// Class represents situation when access denied.
	/// </summary>
	public class SecurityException : System.Exception
	{
		/// <summary>
		/// Set once by the constructor and never changed; the base message is null, so callers read
		/// the failing path from here.
		/// </summary>
		private string _path;

		/// <summary>
		/// Construct exception
		/// </summary>
		/// <param name="path">Report server path.</param>
		/// <param name="ex"><see cref="System.Exception"/> instance.</param>
		public SecurityException(string path, System.Exception ex)
			: base(null, ex)
		{
			_path = path;
		}

		/// <summary>
		/// Report server path.
		/// </summary>
		public string Path
		{
			get
			{
				return _path;
			}
		}
	}
}
