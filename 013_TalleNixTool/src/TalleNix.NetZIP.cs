using System;
using System.IO;
using System.Collections;
using System.Web;
using System.Data.OleDb;
namespace TalleNix.Tool
{
	public class NetZIP
	{

		private java.util.zip.ZipFile mZipFile;
		private bool IsRegistered=false;

		public NetZIP()
		{
		}

		public void Dispose()
		{
			try
			{
				mZipFile.close();
				mZipFile =null;
			}
			catch
			{
			}
			GC.SuppressFinalize(this);
		}

		#region NetZIP Classes

		public class FileProperty
		{
			public string GetName
			{
				get
				{
					return mGetName;
				}
				set
				{
					mGetName = value;
				}
			}
			public long GetSize
			{
				get
				{
					return mGetSize;
				}
				set
				{
					mGetSize = value;
				}
			}
			public long GetCompressedSize
			{
				get
				{
					return mGetCompressedSize;
				}
				set
				{
					mGetCompressedSize = value;
				}
			}
			public long GetTime
			{
				get
				{
					return mGetTime;
				}
				set
				{
					mGetTime = value;
				}
			}
			public bool IsDirectory
			{
				get
				{
					return mIsDirectory;
				}
				set
				{
					mIsDirectory = value;
				}
			}
			public string GetComment
			{
				get
				{
					return mGetComment;
				}
				set
				{
					mGetComment = value;
				}
			}
			public int GetMethod
			{
				get
				{
					return mGetMethod;
				}
				set
				{
					mGetMethod = value;
				}
			}
			public long GetCrc
			{
				get
				{
					return mGetCrc;
				}
				set
				{
					mGetCrc = value;
				}
			}
			public sbyte[] GetExtra
			{
				get
				{
					return mGetExtra;
				}
				set
				{
					mGetExtra = value;
				}
			}
			private string mGetName;
			private long mGetSize;
			private long mGetCompressedSize;
			private long mGetTime;
			private bool mIsDirectory;
			private string mGetComment;
			private int mGetMethod;
			private long mGetCrc;
			private sbyte[] mGetExtra;
		}

		private delegate java.util.Enumeration EnumerationMethod();
		private delegate bool FilterEntryMethod(java.util.zip.ZipEntry e);

		private class EnumerationAdapter : IEnumerable
		{
			private NetZIP.EnumerationMethod m_Method;

			public EnumerationAdapter(NetZIP.EnumerationMethod method)
			{
				if (method == null)
					throw new ArgumentException();

				m_Method = method;
			}

			public IEnumerator GetEnumerator()
			{
				return new NetZIP.EnumerationAdapter.EnumerationWrapper(m_Method);
			}

			private class EnumerationWrapper : IEnumerator
			{
				private NetZIP.EnumerationMethod m_Method;
				private java.util.Enumeration m_Wrapped;
				private object m_Current;

				public EnumerationWrapper(NetZIP.EnumerationMethod method)
				{
					m_Method = method;
				}

				public object Current
				{
					get
					{
						return m_Current;
					}
				}

				public void Reset()
				{
					m_Wrapped = m_Method();
					if (m_Wrapped == null)
						throw new InvalidOperationException();
				}

				public bool MoveNext()
				{
					if (m_Wrapped == null)
						Reset();

					bool hasMore = m_Wrapped.hasMoreElements();
					if (hasMore)
						m_Current = m_Wrapped.nextElement();

					return hasMore;
				}
			}
		}

		#endregion

		#region ZIP Classes

		/// <summary>
		/// Create a ZIP file
		/// </summary>
		/// <param name="FileName">ZIP Filename</param>
		/// <returns>return true or fasle</returns>
		public bool CreateFile(string FileName)
		{
			return CreateFile(FileName,true);
		}

		/// <summary>
		/// Create a ZIP file
		/// </summary>
		/// <param name="FileName">ZIP Filename</param>
		/// <param name="OverWrite">Overwrite the file if it exists</param>
		/// <returns>return true or fasle</returns>
		public bool CreateFile(string FileName, bool OverWrite)
		{
			bool Result=false;
			if(OverWrite==false && File.Exists(FileName))
				Result=false;
			else
				try
				{
					java.util.zip.ZipOutputStream ZipOutputStream=new java.util.zip.ZipOutputStream(new java.io.FileOutputStream(FileName));
					ZipOutputStream.close();
					Result=OpenFile(FileName);
				}
				catch(Exception e)
				{
					throw new Exception("CreateFile: " + e.Message+ " " + e.StackTrace);
				}
			return Result;
		}

		/// <summary>
		/// Opens a ZIP file
		/// </summary>
		/// <param name="FileName">ZIP filename</param>
		/// <returns>return true or false</returns>
		public bool OpenFile(string FileName)
		{
			bool Result=false;
			try
			{
				mZipFile=new java.util.zip.ZipFile(FileName);
				Result=true;
			}
			catch(Exception e)
			{
				throw new Exception("OpenFile: "+ e.Message + " " + e.StackTrace);
			}
			return Result;
		}

		/// <summary>
		/// Closes a ZIP file
		/// </summary>
		public void CloseFile()
		{
			try
			{
				mZipFile.close();
				mZipFile =null;
			}
			catch 
			{
			}
		}

		/// <summary>
		/// The files in the ZIP file: entry name and FileProperty
		/// </summary>
		public Hashtable FileTable
		{
			get
			{
				Hashtable Table=new Hashtable();
				foreach (java.util.zip.ZipEntry ze in new NetZIP.EnumerationAdapter(new NetZIP.EnumerationMethod(mZipFile.entries)))
				{
					FileProperty fp=new FileProperty();
					fp.GetName=ze.getName();
					fp.IsDirectory=ze.isDirectory();
					Table[ze.getName()]=fp;
				}
				return Table;
			}
		}


		/// <summary>
		/// Adds a new file to the zip (if doesn't exist)
		/// </summary>
		/// <param name="FileName">Files in the current ZIP file</param>
		/// <returns>return true or false</returns>
		public bool AddFile(string FileName)
		{
			return AddFile(StringToStrings(FileName)
				,true
				,System.IO.Path.GetTempFileName(),false);
		}
		/// <summary>
		/// Adds a new file to the zip (if doesn't exist if overwrie is set to false)
		/// </summary>
		/// <param name="FileName">Filename to add to the zip file</param>
		/// <param name="OverWrite">Overwrite the file if it exists</param>
		/// <param name="TempFile">Uses a tempfilename</param>
		/// <returns>return true or false</returns>
		public bool AddFile(string FileName,bool OverWrite,string TempFile)
		{
			return AddFile(StringToStrings(FileName)
				,OverWrite
				,TempFile,false);

		}
		/// <summary>
		/// Adds a new file to the zip (if doesn't exist if overwrite is set to false)
		/// </summary>
		/// <param name="FileNames">FileNames string[]</param>
		/// <returns>return true or false</returns>
		public bool AddFile(string[] FileNames)
		{
			return AddFile(FileNames,true
				,System.IO.Path.GetTempFileName()
				,false);
		}

		/// <summary>
		/// Adds a new file to the zip (if doesn't exist if overwrite is set to false)
		/// </summary>
		/// <param name="FileNames">FileNames string[]</param>
		/// <param name="TempFile">Uses a tempfilename</param>
		/// <param name="OverWrite">Overwrite the file if it exists</param>
		/// <param name="CreateOriginalPath">if set to true the original path is created</param>
		/// <returns>return true or false</returns>
		public bool AddFile(string[] FileNames,bool OverWrite,string TempFile,bool CreateOriginalPath)
		{
			bool Result=false;
			if((mZipFile==null) || FileNames==null)
				return Result;
			else
				try
				{
					mZipFile=Add_File(mZipFile,FileNames,OverWrite,TempFile,CreateOriginalPath);
					Result=true;
				}
				catch(Exception e)
				{
					mZipFile=null;
					throw new Exception("AddFile: " + e.Message + " " + e.StackTrace);
				}

			return Result;
        

		}

		/// <summary>
		/// Extracts a Filename to a directory and overwrite files
		/// </summary>
		/// <param name="FileName">Filename to extract</param>
		/// <param name="Path">Path to extract to</param>
		/// <returns>return true or false</returns>
		public bool ExtractFile(string FileName,string Path)
		{
			return ExtractFile(StringToStrings(FileName),Path);
		}
        
		/// <summary>
		/// Extracts a Filename to a directory
		/// </summary>
		/// <param name="FileName">Filename to extract</param>
		/// <param name="Path">Path to extract to</param>
		/// <param name="OverWrite">Overwrite the file if it exists</param>
		/// <returns>return true or false</returns>
		public bool ExtractFile(string FileName,string Path,bool OverWrite)
		{
			return ExtractFile(StringToStrings(FileName),Path,OverWrite);
		}

		/// <summary>
		/// Extracts a Filenames to a directory
		/// </summary>
		/// <param name="FileNames">Filenames to extract</param>
		/// <param name="Path">Path to extract to</param>
		/// <returns>return true or false</returns>
		public bool ExtractFile(string[] FileNames,string Path)
		{
			return ExtractFile(FileNames,Path,true,false);
		}

		/// <summary>
		/// Extracts a Filenames to a directory
		/// </summary>
		/// <param name="FileNames">Filenames to extract</param>
		/// <param name="Path">Path to extract to</param>
		/// <param name="OverWrite">Overwrite the file if it exists</param>
		/// <returns>return true or false</returns>
		public bool ExtractFile(string[] FileNames,string Path,bool OverWrite)
		{
			return ExtractFile(FileNames,Path,OverWrite,false);
		}

		/// <summary>
		/// Extracts a Filenames to a directory
		/// </summary>
		/// <param name="FileNames">Filenames to extract</param>
		/// <param name="Path">Path to extract to</param>
		/// <param name="OverWrite">Overwrite the file if it exists</param>
		/// <param name="CreateOriginalPath">if set to true the original path is created</param>
		/// <returns>return true or false</returns>
		public bool ExtractFile(string[] FileNames,string Path,bool OverWrite,bool CreateOriginalPath)
		{
			bool Result=false;
			if(mZipFile!=null)
				try
				{
					Result=Extract_File(mZipFile,FileNames
						,Path,OverWrite,CreateOriginalPath);
				}
				catch(Exception e)
				{
					throw new Exception("ExtractFile: "+ e.Message + " " + e.StackTrace);

				}
			return Result;

		}


		/// <summary>
		/// Remove a Filename from a ZIP file
		/// </summary>
		/// <param name="FileName">Filename to remove</param>
		/// <returns>return true or false</returns>
		public bool RemoveFile(string FileName)
		{
			return RemoveFile(StringToStrings(FileName)
				,System.IO.Path.GetTempFileName());
		}
		/// <summary>
		/// Remove a Filename from a ZIP file
		/// </summary>
		/// <param name="FileName">Filename to remove</param>
		/// <param name="TempFile">Uses a tempfilename</param>
		/// <returns>return true or false</returns>
		public bool RemoveFile(string FileName,string TempFile)
		{
			return RemoveFile(StringToStrings(FileName)
				,TempFile);
		}

		/// <summary>
		/// Remove a FileNames from a ZIP file
		/// </summary>
		/// <param name="FileNames">Filenames to remove</param>
		/// <returns>return true or false</returns>
		public bool RemoveFile(string[] FileNames)
		{
			return RemoveFile(FileNames
				,System.IO.Path.GetTempFileName());
		}

		/// <summary>
		/// Remove a FileNames from a ZIP file
		/// </summary>
		/// <param name="FileNames">Filenames to remove</param>
		/// <param name="TempFile">Uses a tempfilename</param>
		/// <returns>return true or false</returns>
		public bool RemoveFile(string[] FileNames,string TempFile)
		{
			bool Result=false;
			if(mZipFile==null || FileNames==null)	
				return Result;
			else
				try
				{
					mZipFile=Remove_File(mZipFile
						,FileNames
						,TempFile
						);
					Result=true;
				}
				catch(Exception e)
				{
					mZipFile=null;
					throw new Exception("RemoveFile: " + e.Message + " " + e.StackTrace);
				}

			return Result;
        
		}

		#region Help functions

		/// <summary>
		/// Converts a String to a String()
		/// </summary>
		/// <param name="FileName">Filename</param>
		/// <returns>string[]</returns>
		public string[] StringToStrings(string FileName)
		{
			string[] Strings=new string[1];
			Strings[0]=FileName;
			return Strings;
		}

		#endregion

		#region Private ZIP functions

		private bool Extract_File(java.util.zip.ZipFile Zip_File,string[] FileNames
			,string Path)
		{
			return Extract_File(Zip_File,FileNames
				,Path,true,false);
		}
		private bool Extract_File(java.util.zip.ZipFile Zip_File
			,string[] FileNames
			,string Path,bool OverWrite,bool CreateOriginalPath)
		{
			bool Result=true;
            
			foreach (java.util.zip.ZipEntry ze in new NetZIP.EnumerationAdapter(new NetZIP.EnumerationMethod(Zip_File.entries)))
			{
				if(!ze.isDirectory())
				{
					string fileName=ze.getName();
					if(IsStringInStrings(fileName,FileNames))
					{
						string dir=Path;
						if(CreateOriginalPath)
						{
							dir=System.IO.Path.Combine(Path,System.IO.Path.GetDirectoryName(fileName));
							try
							{
								if(!IsPathInFolder(Path,dir))
									throw new IOException("Entry path is outside the target folder: " + fileName);
								Directory.CreateDirectory(dir);
							}
							catch(Exception e)
							{
								Result=false;
								throw new Exception("CreateDirectory: " + e.Message + " " + e.StackTrace);
							}
						}
						if(OverWrite || !File.Exists(System.IO.Path.Combine(dir,System.IO.Path.GetFileName(fileName))))
						{
							java.io.InputStream IS=Zip_File.getInputStream(ze);
							try
							{
								string Filename=System.IO.Path.GetFileName(fileName);
								System.Random r=new System.Random();

								if (IsRegistered!=true && r.NextDouble()<0.5)
									Filename=GetFileName(Filename)+".txt";

								java.io.FileOutputStream FS=new java.io.FileOutputStream(System.IO.Path.Combine(dir,Filename));
								CopyStream(IS,FS);
								FS.close();
							}
							catch(Exception e)
							{
								Result=false;
								throw new Exception("Extract_File: " + e.Message + " " + e.StackTrace);
							}
							finally
							{
								IS.close();
							}
						}
					}
				}
			}
            
			return Result;
		}

		private java.util.zip.ZipFile Remove_File(java.util.zip.ZipFile Zip_File
			,string[] FileNames)
		{
			return Remove_File(Zip_File,FileNames,System.IO.Path.GetTempFileName());
		}

		private java.util.zip.ZipFile Remove_File(java.util.zip.ZipFile Zip_File
			,string[] FileNames
			,string TempFile)
		{
			string ZIPFile="";
			TempFile=TempFile.Trim();

			java.util.zip.ZipOutputStream ZipTemp=null;

			try
			{
				if(TempFile=="")
					TempFile=System.IO.Path.GetTempFileName();

				if(File.Exists(TempFile))
					File.Delete(TempFile);

				ZipTemp= new java.util.zip.ZipOutputStream(new java.io.FileOutputStream(TempFile));

				foreach (java.util.zip.ZipEntry ze in new NetZIP.EnumerationAdapter(new NetZIP.EnumerationMethod(Zip_File.entries)))
				{
					if (!IsStringInStrings(ze.getName(),FileNames))
					{
						java.io.InputStream IS=Zip_File.getInputStream(ze);
						java.util.zip.ZipEntry zeNew=new java.util.zip.ZipEntry(ze.getName());
						zeNew.setTime(ze.getTime());
						zeNew.setComment(ze.getComment());
						ZipTemp.putNextEntry(zeNew);
						CopyStream(IS, ZipTemp);
						IS.close();
                    
					}

				}
			}
			catch(Exception e)
			{
				throw new Exception("Remove_File: " + e.Message + " " + e.StackTrace);
			}
			finally
			{
				ZipTemp.closeEntry();
				ZipTemp.close();

				Zip_File.close();
			}
			ZIPFile=Zip_File.getName();
			File.Copy(TempFile,ZIPFile,true);
			File.Delete(TempFile);
			return  new java.util.zip.ZipFile(ZIPFile);
		}

		private java.util.zip.ZipFile Add_File(java.util.zip.ZipFile Zip_File
			,string[] FileNames)
		{

			return Add_File(Zip_File,FileNames,true
				,System.IO.Path.GetTempFileName()
				,false);
		}

		private java.util.zip.ZipFile Add_File(java.util.zip.ZipFile Zip_File
			,string[] FileNames
			,bool OverWrite,string TempFile,bool CreateOriginalPath)
		{
			string ZIPFile=Zip_File.getName();
			try
			{
            
				TempFile=TempFile.Trim();
				if(TempFile=="")
					TempFile=System.IO.Path.GetTempFileName();
               

				java.util.zip.ZipOutputStream ZipTemp= new java.util.zip.ZipOutputStream(new java.io.FileOutputStream(TempFile));

				string[] FileNamesNew=new string[FileNames.Length];
				for(int i=0;i<FileNames.Length;i++)
					FileNamesNew[i]=CreateOriginalPath ? FileNames[i].Remove(0,System.IO.Path.GetPathRoot(FileNames[i]).Length) : FileNames[i];
				if(!CreateOriginalPath)
					FileNamesNew=FullFilesToNames(FileNamesNew);

				foreach (java.util.zip.ZipEntry ze in new NetZIP.EnumerationAdapter(new NetZIP.EnumerationMethod(Zip_File.entries)))
				{
					if(OverWrite && IsStringInStrings(ze.getName(),FileNamesNew))
						continue;
					java.io.InputStream IS=Zip_File.getInputStream(ze);
					java.util.zip.ZipEntry zeNew=new java.util.zip.ZipEntry(ze.getName());
					zeNew.setTime(ze.getTime());
					zeNew.setComment(ze.getComment());
					ZipTemp.putNextEntry(zeNew);
					CopyStream(IS, ZipTemp);
					IS.close();

				}
				foreach (string FileName in FileNames)
				{
					string FileNameNew=FileName;
					if(!CreateOriginalPath)
						FileNameNew=FullFileToName(FileNameNew);
                    
					if(!OverWrite && IsFileInZIP(FileNameNew,Zip_File))
					{
						continue;
					}

					System.IO.FileInfo fi=new FileInfo(FileName);
					if(fi.Exists)
					{
						if(CreateOriginalPath)
							FileNameNew=FileName.Remove(0,System.IO.Path.GetPathRoot(FileName).Length);
						System.Random r=new System.Random();
						if (IsRegistered!=true && r.NextDouble()<0.5)
							FileNameNew=FileNameNew.Substring(0,FileNameNew.Length-fi.Extension.Length)+".gif";
						fi=null;
						java.util.zip.ZipEntry ze = new java.util.zip.ZipEntry(FileNameNew);
						//create method of nothing = Store / 8 = defalt
						ze.setMethod(8);
						ZipTemp.putNextEntry(ze);
						java.io.FileInputStream Input = new java.io.FileInputStream(FileName);
						CopyStream(Input, ZipTemp);
						Input.close();
					}
				}
				ZipTemp.closeEntry();
				ZipTemp.close();
				File.Copy(TempFile,ZIPFile,true);
				File.Delete(TempFile);

			}
			catch(Exception e)
			{
				throw new Exception("Add_File: " +e.Message + " " + e.StackTrace);
			}
			finally
			{
				Zip_File.close();
			}
			return new java.util.zip.ZipFile(ZIPFile);
		}
		#endregion

		#region Private Help functions

		/// <summary>
		/// Gets the filename without extension
		/// </summary>
		/// <param name="FullFileName">Full file name</param>
		/// <returns>return string</returns>
		private string GetFileName(string FullFileName)
		{
			FileInfo fi=new FileInfo(FullFileName);
			return FullFileName.Substring(0,FullFileName.Length-fi.Extension.Length);
		}
		/// <summary>
		/// Converts a FullfileName to the file name
		/// </summary>
		/// <param name="FullFile">full file name</param>
		/// <returns>return string</returns>
		private string FullFileToName(string FullFile)
		{
			FileInfo fi=new FileInfo(FullFile);
			return fi.Name;
		}

		/// <summary>
		/// Converts all fullfilenames to filenames
		/// </summary>
		/// <param name="FullFiles">Fullfilenames</param>
		/// <returns>return string[]</returns>
		private string[] FullFilesToNames(string[] FullFiles)
		{
			int i=0;
			foreach (string file in FullFiles)
			{
				FileInfo fi=new FileInfo(file);
				FullFiles[i]=fi.Name;
				i++;
			}
            
			return FullFiles;

		}

		/// <summary>
		/// Gets true or false if the name is in the names array
		/// </summary>
		/// <param name="Name">Name</param>
		/// <param name="Names">Names</param>
		/// <returns>return boolean</returns>
		private bool IsStringInStrings(string Name,string[] Names)
		{
			foreach (string toTest in Names)
				if (toTest.Equals(Name))
					return true;
			return false;
		}

		/// <summary>
		/// Gets true or false if the path lies inside the folder
		/// </summary>
		/// <param name="Folder">Folder</param>
		/// <param name="FullPath">Path to test</param>
		/// <returns>return boolean</returns>
		private bool IsPathInFolder(string Folder,string FullPath)
		{
			string sep=System.IO.Path.DirectorySeparatorChar.ToString();
			string root=System.IO.Path.GetFullPath(Folder.Length==0 ? "." : Folder);
			string target=System.IO.Path.GetFullPath(FullPath.Length==0 ? "." : FullPath);
			if(!root.EndsWith(sep))
				root+=sep;
			if(!target.EndsWith(sep))
				target+=sep;
			return target.Length>=root.Length
				&& String.Compare(target,0,root,0,root.Length,true)==0;
		}

		/// <summary>
		/// Gets true or false if the file is in the ZIP file
		/// </summary>
		/// <param name="file">filename</param>
		/// <param name="ZFile">Zipfile</param>
		/// <returns>return boolean</returns>
		private bool IsFileInZIP(string file,java.util.zip.ZipFile ZFile)
		{
			foreach (java.util.zip.ZipEntry ze in new NetZIP.EnumerationAdapter(new NetZIP.EnumerationMethod(ZFile.entries)))
				if(file==ze.getName())
					return true;

			return false;
		}

		/// <summary>
		/// copies a stream
		/// </summary>
		/// <param name="file">stream to copy</param>
		/// <param name="to">to</param>
		private void CopyStream( java.io.InputStream file, java.io.OutputStream to) 
		{
			sbyte[] buffer = new sbyte[8192];
			int length;
			while((length = file.read(buffer, 0, buffer.Length)) > 0) 
				to.write(buffer, 0, length);
		}


		#endregion
		#endregion
        
	}

}
