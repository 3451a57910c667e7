// Stand-in for J#'s vjslib: the java.io streams that NetZIP calls, over System.IO streams.
using System;
using System.IO;

namespace java.io
{
	public class InputStream
	{
		internal Stream s;

		internal InputStream(Stream s)
		{
			this.s = s;
		}

		// J# byte is sbyte; returns -1 at the end of the stream, as java does.
		public int read(sbyte[] b, int off, int len)
		{
			int n = s.Read((byte[])(Array)b, off, len);
			return n == 0 && len > 0 ? -1 : n;
		}

		public virtual void close()
		{
			s.Dispose();
		}
	}

	public class FileInputStream : InputStream
	{
		public FileInputStream(string name) : base(new FileStream(name, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)) { }
	}

	public class OutputStream
	{
		internal Stream s;

		internal OutputStream(Stream s)
		{
			this.s = s;
		}

		public virtual void write(sbyte[] b, int off, int len)
		{
			s.Write((byte[])(Array)b, off, len);
		}

		public virtual void close()
		{
			s.Dispose();
		}
	}

	public class FileOutputStream : OutputStream
	{
		public FileOutputStream(string name) : base(new FileStream(name, FileMode.Create, FileAccess.Write)) { }
	}
}
