using System;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// Serve as base class for classes represents report address
	/// </summary>
	public abstract class ReportAddressBase
	{
		/// <summary>
		/// Each derived address type compares equal only to an instance of its own type.
		/// </summary>
		protected ReportAddressBase()
		{
		}
	}

	/// <summary>
	/// Class represents report address.
	/// </summary>
	public class ReportAddress : ReportAddressBase
	{
		private string _reportPath;

		/// <summary>
		/// Get report path
		/// </summary>
		public string ReportPath
		{
			get
			{
				return _reportPath;
			}
		}

		/// <summary>
		/// Construct report address
		/// </summary>
		/// <param name="reportPath"></param>
		public ReportAddress(string reportPath)
		{
			_reportPath = reportPath;
		}

		/// <summary>
		/// Compare objects.
		/// </summary>
		/// <param name="obj">Comparison object.</param>
		/// <returns></returns>
		public override bool Equals(object obj)
		{
			ReportAddress page = obj as ReportAddress;
			if (page == null)
				return false;
			// Two addresses whose paths are both null compare equal.
			return (_reportPath == page._reportPath);
		}

		/// <summary>
		/// Returns hash code.
		/// </summary>
		/// <returns></returns>
		public override int GetHashCode()
		{
			return (_reportPath != null) ? _reportPath.GetHashCode() : 0;
		}

		/// <summary>
		/// Converts object to string.
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			return _reportPath;
		}
	}

	/// <summary>
	/// Class represents drill-through report address.
	/// </summary>
	public class DrillthroughReportAddress : ReportAddressBase
	{
		private string _executionID;
		private string _drillthroughID;

		/// <summary>
		/// Get execution identifier.
		/// </summary>
		public string ExecutionID
		{
			get
			{
				return _executionID;
			}
		}

		/// <summary>
		/// Get drill-through identifier.
		/// </summary>
		public string DrillthroughID
		{
			get
			{
				return _drillthroughID;
			}
		}

		/// <summary>
		/// Construct drill-through address.
		/// </summary>
		/// <param name="executionID">Execution identifier.</param>
		/// <param name="drillthroughID">Drill-through identifier</param>
		public DrillthroughReportAddress(string executionID, string drillthroughID)
		{
			_executionID = executionID;
			_drillthroughID = drillthroughID;
		}

		/// <summary>
		/// Compare objects.
		/// </summary>
		/// <param name="obj">Comparison object.</param>
		/// <returns></returns>
		public override bool Equals(object obj)
		{
			DrillthroughReportAddress page = obj as DrillthroughReportAddress;
			if (page == null)
				return false;
			return (_executionID == page._executionID && _drillthroughID == page._drillthroughID);
		}

		/// <summary>
		/// Returns hash code.
		/// </summary>
		/// <returns></returns>
		public override int GetHashCode()
		{
			// XOR gives the same hash when the two identifiers are swapped; Equals still tells
			// such addresses apart.
			return (_executionID == null ? 0 : _executionID.GetHashCode())
				^ (_drillthroughID == null ? 0 : _drillthroughID.GetHashCode());
		}

		/// <summary>
		/// Converts object to string.
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			return string.Format("{0}:{1}", _executionID, _drillthroughID);
		}
	}

	/// <summary>
	/// Class represents report address in the session.
	/// </summary>
	public class SessionReportAddress : ReportAddressBase
	{
		private string _sessionID;

		/// <summary>
		/// Get session identifier.
		/// </summary>
		public string SessionID
		{
			get
			{
				return _sessionID;
			}
		}

		/// <summary>
		/// Construct report address in the session.
		/// </summary>
		/// <param name="sessionID">Session identifier.</param>
		public SessionReportAddress(string sessionID)
		{
			_sessionID = sessionID;
		}

		/// <summary>
		/// Compare objects.
		/// </summary>
		/// <param name="obj">Comparison object.</param>
		/// <returns></returns>
		public override bool Equals(object obj)
		{
			SessionReportAddress page = obj as SessionReportAddress;
			if (page == null)
				return false;
			return _sessionID == page._sessionID;
		}

		/// <summary>
		/// Returns hash code.
		/// </summary>
		/// <returns></returns>
		public override int GetHashCode()
		{
			return (_sessionID != null) ? _sessionID.GetHashCode() : 0;
		}

		/// <summary>
		/// Converts object to string.
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			return string.Format("{0}", _sessionID);
		}
	}

	/// <summary>
	/// Class represents report position pair <see cref="ReportPosition.ReportItemID"/> and <see cref="ReportPosition.PageIndex"/>.
	/// </summary>
	public class ReportPosition
	{
		private string _reportItemID;
		private int _pageIndex;

		/// <summary>
		/// Construct this
		/// </summary>
		/// <param name="reportItemID">Report item identifier.</param>
		/// <param name="pageIndex">Page index.</param>
		public ReportPosition(string reportItemID, int pageIndex)
		{
			_reportItemID = reportItemID;
			_pageIndex = pageIndex;
		}

		/// <summary>
		/// Get report item identifier.
		/// </summary>
		public string ReportItemID
		{
			get
			{
				return _reportItemID;
			}
		}

		/// <summary>
		/// Get page index.
		/// </summary>
		public int PageIndex
		{
			get
			{
				return _pageIndex;
			}
		}
	}
}
