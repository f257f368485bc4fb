/*
 * Carries a report page's size, margins, column count and column spacing as plain values that
 * callers set and read back.
 */
namespace C1.Win.C1Ssrs
{
	public class PageLayout
	{
		/// <summary>
		/// Every field starts at zero and no setter checks its value, so zero columns or margins
		/// wider than the page are stored as given; nothing here derives one value from another.
		/// </summary>
		int _columns;
		double _columnSpacing;
		double _marginLeft, _marginTop, _marginRight, _marginBottom;
		double _pageHeight, _pageWidth;

		#region Public Members

		public int Columns
		{
			get
			{
				return _columns;
			}
			set
			{
				_columns = value;
			}
		}

		public double ColumnSpacing
		{
			get
			{
				return _columnSpacing;
			}
			set
			{
				_columnSpacing = value;
			}
		}

		public double MarginLeft
		{
			get
			{
				return _marginLeft;
			}
			set
			{
				_marginLeft = value;
			}
		}

		public double MarginTop
		{
			get
			{
				return _marginTop;
			}
			set
			{
				_marginTop = value;
			}
		}

		public double MarginRight
		{
			get
			{
				return _marginRight;
			}
			set
			{
				_marginRight = value;
			}
		}

		public double MarginBottom
		{
			get
			{
				return _marginBottom;
			}
			set
			{
				_marginBottom = value;
			}
		}

		public double PageWidth
		{
			get
			{
				return _pageWidth;
			}
			set
			{
				_pageWidth = value;
			}
		}

		public double PageHeight
		{
			get
			{
				return _pageHeight;
			}
			set
			{
				_pageHeight = value;
			}
		}

		#endregion
	}
}
