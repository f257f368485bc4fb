using System;
using System.Drawing;

namespace C1.Win.C1SplitContainer
{
	/// <summary>
	/// Provides data for the C1SplitContainer.DrawHeader event.
	/// </summary>
	public class DrawHeaderEventArgs : EventArgs
	{
		private Graphics _g;
		private Rectangle _bounds;
		private bool _finished;

		/// <summary>
		/// Initializes a new instance of the DrawHeaderEventArgs class
		/// with the specified Graphics instance and panel header bounds.
		/// </summary>
		/// <param name="graphics">
		/// <para>The Graphics instance for Paint (Redraw) operation.</para>
		/// </param>
		/// <param name="bounds">
		/// <para>The panel header bounds.</para>
		/// </param>
		public DrawHeaderEventArgs(Graphics graphics, Rectangle bounds)
		{
			// Finished is not a constructor argument, so every new instance starts with the
			// default header drawing enabled.
			_g = graphics;
			_bounds = bounds;
		}

		/// <summary>
		/// Specifies the graphics instance for drawing operation within the event handler.
		/// </summary>
		public Graphics Graphics
		{ get { return _g; } }

		/// <summary>
		/// Specifies the bounding rectangle of the panel header.
		/// </summary>
		public Rectangle Bounds
		{ get { return _bounds; } }

		/// <summary>
		/// Specifies whether the default drawing operation is to be bypassed.
		/// To bypass the default drawing operation, you must set this property
		/// to true in your event handler.
		/// </summary>
		public bool Finished
		{
			// The caller reads this after raising the event; a handler that paints the header
			// itself must set it to true, or the default drawing follows.
			get { return _finished; }
			set { _finished = value; }
		}
	}

	/// <summary>
	/// Provides data for the C1SplitContainer.DrawSplitter event.
	/// </summary>
	public class DrawSplitterEventArgs : EventArgs
	{
		/// <summary>
		/// Unlike DrawHeaderEventArgs, these arguments carry no Finished flag, so a handler cannot
		/// bypass the default splitter drawing through them.
		/// </summary>
		private Graphics _g;
		private Rectangle _bounds;
		private bool _vertical;

		/// <summary>
		/// Initializes a new instance of the DrawSplitterEventArgs class
		/// with the specified Graphics instance and panel header bounds.
		/// </summary>
		/// <param name="graphics">
		/// <para>The Graphics instance for Paint (Redraw) operation.</para>
		/// </param>
		/// <param name="bounds">
		/// <para>The splitter bounds.</para>
		/// </param>
		/// <param name="vertical">
		/// <para>True if the splitter is vertical.</para>
		/// </param>
		public DrawSplitterEventArgs(Graphics graphics, Rectangle bounds, bool vertical)
		{
			// Graphics is a reference type, so the handler draws on the same surface the caller
			// passed in and does not own it.
			_g = graphics;
			_bounds = bounds;
			_vertical = vertical;
		}

		/// <summary>
		/// Specifies the graphics instance for drawing operation within the event handler.
		/// </summary>
		public Graphics Graphics
		{ get { return _g; } }

		/// <summary>
		/// Specifies the bounding rectangle of the splitter.
		/// </summary>
		public Rectangle Bounds
		{ get { return _bounds; } }

		/// <summary>
		/// Specifies the orientation of the splitter.
		/// </summary>
		public bool Vertical
		{ get { return _vertical; } }
	}
}
