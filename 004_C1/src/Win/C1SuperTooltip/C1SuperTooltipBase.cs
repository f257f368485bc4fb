// Stand-in for C1SuperTooltipBase: the tooltip appearance settings C1SplitContainer reads and writes;
// XView applies the colours to the tooltip it shows.
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1SuperTooltip
{
	/// <summary>Appearance of the tooltips of a view.</summary>
	public class C1SuperTooltipBase
	{
		public ToolTipGradient BackgroundGradient { get; set; }
		public Color BackColor { get; set; } = SystemColors.Info;
		public Color ForeColor { get; set; } = SystemColors.InfoText;
		public Color BorderColor { get; set; } = Color.Gray;
		public Font Font { get; set; } = Control.DefaultFont;
		public bool Border { get; set; } = true;
		public bool Shadow { get; set; } = true;
		public bool RoundedCorners { get; set; }
		public bool UseFading { get; set; } = true;
	}
}
