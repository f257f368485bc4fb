// Stand-in for the report server's RPL renderer: writes pages of text boxes in the RPL 10.6 layout that C1Ssrs' RplReader reads.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace StandIns.ReportServer
{
    /// <summary>
    /// A text box of a page; positions and sizes in mm, from the page's top left margin corner.
    /// </summary>
    sealed class TextBox
    {
        public readonly string Name, UniqueName, Value;
        public readonly float Top, Width, Height;
        public string Bookmark, DrillthroughId;
        public bool IsToggleParent, ToggleExpanded, CanSort;
        public byte SortState;

        public TextBox(string name, string uniqueName, string value, float top, float width, float height)
        {
            Name = name;
            UniqueName = uniqueName;
            Value = value;
            Top = top;
            Width = width;
            Height = height;
        }
    }

    sealed class RplWriter
    {
        readonly MemoryStream _stream = new MemoryStream();
        readonly BinaryWriter _w;

        RplWriter()
        {
            // Strings are written as BinaryWriter does: 7-bit length of the UTF-16 bytes, then the bytes.
            _w = new BinaryWriter(_stream, Encoding.Unicode);
        }

        long Position
        {
            get { return _stream.Position; }
        }

        /// <summary>
        /// The whole stream: header, report properties, each page (page layout, one section whose body holds the
        /// text boxes), then the array of page offsets.
        /// </summary>
        public static byte[] Write(string reportName, float pageWidth, float pageHeight, float margin, List<List<TextBox>> pages)
        {
            var rpl = new RplWriter();
            BinaryWriter w = rpl._w;
            w.Write("RPLIF");
            w.Write((byte)10);
            w.Write((byte)6);
            w.Write(0);
            long report = rpl.Position;
            w.Write((byte)0x00);
            w.Write((byte)0x02);
            w.Write((byte)15);
            w.Write(reportName);
            w.Write((byte)12);
            w.Write(DateTime.Now.Ticks);
            w.Write((byte)0xFF);
            var offsets = new List<long>();
            foreach (List<TextBox> page in pages)
            {
                long content = rpl.Position;
                offsets.Add(content);
                w.Write((byte)0x13);
                w.Write((byte)0x03);
                rpl.Float(0x10, pageHeight);
                rpl.Float(0x11, pageWidth);
                rpl.Float(0x12, margin);
                rpl.Float(0x13, margin);
                rpl.Float(0x14, margin);
                rpl.Float(0x15, margin);
                w.Write((byte)0xFF);

                long section = rpl.Position;
                w.Write((byte)0x15);
                w.Write((byte)0x16);
                w.Write((byte)0x01);
                w.Write(1);
                w.Write((byte)0xFF);
                long bodyArea = rpl.Position;
                w.Write((byte)0x14);
                long body = rpl.Position;
                w.Write((byte)0x06);
                var ends = new List<long>();
                foreach (TextBox textBox in page)
                {
                    long start = rpl.Position;
                    w.Write((byte)0x07);
                    rpl.Properties(textBox);
                    ends.Add(rpl.End(start));
                }
                rpl.Measurements(body, page, ends);
                float width = pageWidth - 2 * margin, height = pageHeight - 2 * margin;
                var whole = new List<TextBox> { new TextBox(null, null, null, 0, width, height) };
                long bodyEnd = rpl.End(body);
                rpl.Measurements(bodyArea, whole, new List<long> { bodyEnd });
                long bodyAreaEnd = rpl.End(bodyArea);
                rpl.Measurements(section, whole, new List<long> { bodyAreaEnd });
                long sectionEnd = rpl.End(section);
                rpl.Measurements(content, whole, new List<long> { sectionEnd });
                rpl.End(content);
            }
            w.Write((byte)0x12);
            w.Write(report);
            w.Write(offsets.Count);
            foreach (long offset in offsets)
                w.Write(offset);
            return rpl._stream.ToArray();
        }

        void Float(byte tag, float value)
        {
            _w.Write(tag);
            _w.Write(value);
        }

        /// <summary>
        /// End record of the element that starts at start; returns where the end record is.
        /// </summary>
        long End(long start)
        {
            long end = Position;
            _w.Write((byte)0xFE);
            _w.Write(start);
            _w.Write((byte)0xFF);
            return end;
        }

        void Measurements(long parent, List<TextBox> items, List<long> ends)
        {
            _w.Write((byte)0x10);
            _w.Write(parent);
            _w.Write(items.Count);
            for (int i = 0; i < items.Count; i++)
            {
                // Every item's left is written as 0 here, so all text boxes of a page start at the
                // left margin; a report server writes each item's own left position.
                _w.Write(0f);
                _w.Write(items[i].Top);
                _w.Write(items[i].Width);
                _w.Write(items[i].Height);
                _w.Write(i);
                _w.Write((byte)0);
                _w.Write(ends[i]);
            }
        }

        /// <summary>
        /// Text box properties, all in the non-shared block: names, value, bookmark, drill-through action,
        /// toggle and sort state.
        /// </summary>
        void Properties(TextBox textBox)
        {
            _w.Write((byte)0x0F);
            _w.Write((byte)0x01);
            String(0, textBox.UniqueName);
            String(2, textBox.Name);
            String(27, textBox.Value);
            if (textBox.Bookmark != null)
                String(4, textBox.Bookmark);
            if (textBox.DrillthroughId != null)
            {
                _w.Write((byte)7);
                _w.Write((byte)0x02);
                _w.Write(1);
                _w.Write((byte)0x03);
                String(8, textBox.DrillthroughId);
                _w.Write((byte)0xFF);
                _w.Write((byte)0xFF);
            }
            if (textBox.IsToggleParent)
            {
                Byte(32, 1);
                Byte(28, (byte)(textBox.ToggleExpanded ? 1 : 0));
            }
            if (textBox.CanSort)
            {
                Byte(29, 1);
                Byte(30, textBox.SortState);
            }
            _w.Write((byte)0xFF);
            _w.Write((byte)0xFF);
        }

        void String(byte tag, string value)
        {
            _w.Write(tag);
            _w.Write(value ?? "");
        }

        void Byte(byte tag, byte value)
        {
            _w.Write(tag);
            _w.Write(value);
        }
    }
}
