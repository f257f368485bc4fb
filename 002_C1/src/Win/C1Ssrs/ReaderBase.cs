using System;

using System.IO;
using System.Text;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// Init runs from this base constructor, before any field initializers or constructor body of
	/// the derived class have run.
	/// </summary>
	public abstract class ReaderBase : IDisposable
	{
		IReaderLog _log;
		Stream _stream;
		protected BinaryReader m_Br;

		/// <summary>
		/// Called when all constructor activity is done.
		/// </summary>
		protected abstract void Init();

		#region Constructor
		/// <summary>
		/// Constructs the reader.
		/// </summary>
		/// <param name="stream">Stream to read.</param>
		/// <exception cref="ArgumentException"><b>stream</b> should support seek operations.</exception>
		public ReaderBase(Stream stream, IReaderLog log)
		{
			// A stream that cannot seek throws ArgumentException before any field is set.
			if (!stream.CanSeek)
				throw new ArgumentException();
			_log = log;
			_stream = stream;
			m_Br = new BinaryReader(stream, System.Text.Encoding.Unicode);
			Init();
		}

		~ReaderBase()
		{
			// The stream belongs to the caller; only the reference to the reader is dropped here.
			m_Br = null;
		}
		#endregion

		#region Reading routines
		/// <summary>
		/// The length prefix holds the byte count, not the character count, in 7-bit groups with
		/// the lowest group first. For example, bytes 0x84 0x01 give 4 + (1&lt;&lt;7) = 132 bytes,
		/// which is 66 UTF-16 characters.
		/// </summary>
		internal string ReadString()
		{
			int length = 0, i = 0;
			while(Stream.Position<Stream.Length)
			{
				byte b = m_Br.ReadByte();
				length += (b & 0x7f) << i;
				if ((b & 0x80) == 0)
					break;
				i += 7;
			}
			byte[] res = m_Br.ReadBytes(length);
			return System.Text.Encoding.Unicode.GetString(res, 0, res.Length);
		}
		internal byte ReadByte()
		{
			return m_Br.ReadByte();
		}
		internal int ReadInt32()
		{
			return m_Br.ReadInt32();
		}
		internal long ReadInt64()
		{
			return m_Br.ReadInt64();
		}
		internal ushort ReadUInt16()
		{
			return m_Br.ReadUInt16();
		}
		internal float ReadFloat()
		{
			return m_Br.ReadSingle();
		}
		/// <summary>
		/// A short read leaves the remaining bytes of the array as zero and does not throw.
		/// </summary>
		internal byte[] ReadBytes(int count)
		{
			byte[] b = new byte[count];
			m_Br.Read(b, 0, count);
			return b;
		}
		#endregion

		#region Public routines
		/// <summary>
		/// Gets the value indicating if the end of file is reached.
		/// </summary>
		public bool Eof
		{
			get
			{
				return _stream.Position >= _stream.Length;
			}
		}
		/// <summary>
		/// Gets the input stream.
		/// </summary>
		public Stream Stream
		{
			get
			{
				return _stream;
			}
		}
		/// <summary>
		/// Gets the <see cref="IReaderLog"/> object set in the reader's constructor.
		/// </summary>
		public IReaderLog Log
		{
			get
			{
				return _log;
			}
		}
		/// <summary>
		/// Gets the current reading position inside the input stream.
		/// </summary>
		public long Offset 
		{
			get
			{
				return _stream.Position;
			}
		}
		/// <summary>
		/// Releases all resources used by this reader.
		/// </summary>
		public virtual void Dispose()
		{
			// Closing the BinaryReader also closes the underlying stream. A second call does
			// nothing.
			if (m_Br != null)
			{
				m_Br.Close();
				m_Br = null;
			}
		}
		#endregion
	}
}
