// Stand-in for the C1SplitContainer enums, delegates and small helper types that the control's files use
// and the first commit lacks; written from how those files call them.
using System;
using System.ComponentModel;

namespace C1.Win
{
	/// <summary>Background gradient of a tooltip.</summary>
	public enum ToolTipGradient { None, Blue, Silver, Vista }
}

namespace C1.Win.C1SplitContainer
{
	/// <summary>Which side of the container a panel docks to.</summary>
	public enum PanelDockStyle { Top, Bottom, Left, Right }

	/// <summary>Alignment of the panel caption.</summary>
	public enum PanelTextAlign { Left, Center, Right }

	/// <summary>Predefined colour sets of the container.</summary>
	public enum VisualStyle
	{
		Custom, System, Office2007Black, Office2007Blue, Office2007Silver,
		Office2010Black, Office2010Blue, Office2010Silver, Windows7
	}

	/// <summary>Display scale step; the names are also the suffixes of the theme image resources.</summary>
	internal enum DpiMode { Default, Dpi120, Dpi144, Dpi192, Dpi240, HighDpi }

	/// <summary>Style elements of the theme; the values index ScTheme's style table.</summary>
	internal enum ScStyles
	{
		CollapsingArea, CollapsingHandle, FixedLine, OuterPanel, PanelHeader, PanelHeaderText,
		PanelHost, PanelTextCell, CloseButtonCell, CloseButton, Splitter, ViewPanel
	}

	/// <summary>Style properties that a container passes on to nested containers.</summary>
	internal enum NestedStyleProperty
	{
		InnerVisualStyle, BackColor, ForeColor, Font, BoldHeaderFont, BorderColor, CloseButtonToolTip,
		CollapsedToolTip, CollapsingAreaColor, CollapsingCueColor, CollapsingToolTip, EnlargeCollapsingHandle,
		FixedLineColor, FixedLineWidth, HeaderBackColor, HeaderForeColor, HeaderHeight, HeaderLineWidth,
		HeaderTextOffset, LineBelowHeader, SplitterColor, SplitterMovingColor, SplitterMovingOpacity,
		SplitterWidth, ToolTipGradient, ToolTipBackColor, ToolTipForeColor, ToolTipFont, ToolTipBorder,
		ToolTipBorderColor, ToolTipShadow, ToolTipRoundedCorners, ToolTipUseFading, UseSizingCursor
	}

	/// <summary>Handles the DrawHeader event of a panel.</summary>
	public delegate void DrawHeaderEventHandler(object sender, DrawHeaderEventArgs e);

	/// <summary>Handles the DrawSplitter event of a panel.</summary>
	public delegate void DrawSplitterEventHandler(object sender, DrawSplitterEventArgs e);

	/// <summary>Owner of a text element that may shorten its text.</summary>
	internal interface IEllipsisAware
	{
		bool AutoEllipsis { get; }
		void SetEllipsisToolTip(string text);
	}

	/// <summary>Type description provider the container registers; it passes every request to the parent provider.</summary>
	internal class DynamicDesignerProvider : TypeDescriptionProvider
	{
		public DynamicDesignerProvider(TypeDescriptionProvider parent) : base(parent)
		{
		}
	}
}

namespace C1.Win.C1SplitContainer.Design
{
	/// <summary>Designer of a split container (design time only).</summary>
	internal interface ISplitContainerDesigner
	{
		bool Initialized { get; }
	}
}
