// Stand-in for J#'s vjslib: the java.util.zip classes that NetZIP calls, over System.IO.Compression.
using System;
using System.Collections;
using System.IO;
using System.IO.Compression;

namespace java.util.zip
{
	public class ZipEntry
	{
		private string name;
		private int method = -1;
		private long time = -1;
		private string comment;
		internal ZipArchiveEntry entry;

		public ZipEntry(string name)
		{
			this.name = name;
		}

		public string getName()
		{
			return name;
		}

		public bool isDirectory()
		{
			return name.EndsWith("/");
		}

		// 0 = STORED, 8 = DEFLATED
		public void setMethod(int method)
		{
			this.method = method;
		}

		internal int getMethod()
		{
			return method;
		}

		// milliseconds since 1970, -1 when not known
		public long getTime()
		{
			return entry != null ? entry.LastWriteTime.ToUnixTimeMilliseconds() : time;
		}

		public void setTime(long time)
		{
			this.time = time;
		}

		// System.IO.Compression does not read entry comments, so a read entry has none
		public string getComment()
		{
			return comment;
		}

		public void setComment(string comment)
		{
			this.comment = comment;
		}
	}

	public class ZipFile
	{
		private string name;
		private ZipArchive archive;

		public ZipFile(string name)
		{
			this.name = name;
			// read into memory: NetZIP copies over the file while its ZipFile is still open
			archive = new ZipArchive(new MemoryStream(File.ReadAllBytes(name)), ZipArchiveMode.Read);
		}

		public string getName()
		{
			return name;
		}

		public Enumeration entries()
		{
			return new Entries(archive.Entries.GetEnumerator());
		}

		public java.io.InputStream getInputStream(ZipEntry ze)
		{
			return new java.io.InputStream((ze.entry ?? archive.GetEntry(ze.getName())).Open());
		}

		public void close()
		{
			archive.Dispose();
		}

		private class Entries : Enumeration
		{
			private IEnumerator e;
			private bool more;

			public Entries(IEnumerator e)
			{
				this.e = e;
				more = e.MoveNext();
			}

			public bool hasMoreElements()
			{
				return more;
			}

			public object nextElement()
			{
				// Running past the last entry throws InvalidOperationException here, where
				// java.util throws NoSuchElementException.
				if (!more)
					throw new InvalidOperationException("No more elements");
				ZipArchiveEntry a = (ZipArchiveEntry)e.Current;
				more = e.MoveNext();
				ZipEntry ze = new ZipEntry(a.FullName);
				ze.entry = a;
				return ze;
			}
		}
	}

	public class ZipOutputStream : java.io.OutputStream
	{
		private ZipArchive archive;

		public ZipOutputStream(java.io.OutputStream output) : base(null)
		{
			archive = new ZipArchive(output.s, ZipArchiveMode.Create);
		}

		public void putNextEntry(ZipEntry ze)
		{
			closeEntry();
			// Unlike java.util.zip, this stub lets a STORED entry go in without its size or CRC
			// set beforehand, and it never writes the entry's comment into the archive.
			ZipArchiveEntry a = archive.CreateEntry(ze.getName(), ze.getMethod() == 0 ? CompressionLevel.NoCompression : CompressionLevel.Optimal);
			if (ze.getTime() != -1)
				a.LastWriteTime = DateTimeOffset.FromUnixTimeMilliseconds(ze.getTime()).ToLocalTime();
			s = a.Open();
		}

		public void closeEntry()
		{
			if (s != null)
				s.Dispose();
			s = null;
		}

		public override void close()
		{
			closeEntry();
			archive.Dispose();
		}
	}
}
