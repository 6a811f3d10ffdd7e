using System;
using System.IO;
using Microsoft.Win32;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// An image embedded in the html body
	/// </summary>
	public class Image:System.IComparable
	{
		private string name;
		private string mimeType;
		private string filePath;
		private string encodedFilePath;
		private int size;

		/// <summary>
		/// Image object
		/// </summary>
		/// <param name="filePath">Image file path</param>
		public Image(string filePath)
		{
			if(File.Exists(filePath))
			{
				this.filePath = filePath;
				FileInfo fileIn = new FileInfo(filePath);
				mimeType = GetMimeType(fileIn.Extension);
				name =  fileIn.Name;
				size = (int)fileIn.Length;
				encodedFilePath=Path.GetTempFileName();
				Encoder.ConvertToBase64(filePath,encodedFilePath);
			}
			else
				throw new FileNotFoundException("Image not found: " + filePath);		
		}

		/// <summary>
		/// Deletes a temporary file if it exists
		/// </summary>
		~Image()
		{
			try
			{
				if(encodedFilePath!=null)
				{
					FileInfo fi=new FileInfo(encodedFilePath);
					if(fi.Exists)
						fi.Delete();
				}
			}
			catch(ArgumentNullException){}
		}

		#region Public Attributes

		/// <summary>
		/// Image file path
		/// </summary>
		public string FilePath
		{
			get
			{
				return filePath;
			}
		}

		/// <summary>
		/// Image name
		/// </summary>
		public string Name
		{
			get
			{
				return name;
			}
			set
			{
				name = value;
			}
		}

		/// <summary>
		/// Image file size in bytes
		/// </summary>
		public int Size
		{
			get
			{
				return size;
			}
		}

		#endregion

		#region Internal Attributes

		/// <summary>
		/// Temporary file encoded in base 64
		/// </summary>
		internal string EncodedFilePath
		{
			get
			{
				return encodedFilePath;
			}
		}

		/// <summary>
		/// The image MIME type
		/// </summary>
		public string MimeType
		{
			get
			{
				return mimeType;
			}
			set
			{
				mimeType = value;
			}
		}
		
		/// <summary>
		/// Content-ID
		/// </summary>
		internal string ID
		{
			get
			{
				FileInfo fileIn=new FileInfo(encodedFilePath);
				return (fileIn.Name + "@");
			}
		}

		#endregion

		#region Private Methods
		
		/// <summary>
		/// Retrieves the image MIME type
		/// </summary>
		/// <param name="fileExtension">File extension</param>
		/// <returns>Image MIME type</returns>
		private string GetMimeType(string fileExtension)
		{
			try
			{
				RegistryKey extensionKey=Registry.ClassesRoot.OpenSubKey(fileExtension);
				string contentType=(string)extensionKey.GetValue("Content Type");
				extensionKey.Close();
				if (contentType!=null) 
                    return contentType;
				return "application/octet-stream";
			}
			catch
			{
				return "application/octet-stream";
			}
		}

		#endregion

		/// <summary>
		/// Compare two images by name
		/// </summary>
		/// <param name="image">Another image</param>
		public int CompareTo(object image)
		{
			return this.Name.CompareTo(((Image)image).Name); 
		}
	}
}
