using System;
using System.IO;
using Microsoft.Win32;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// A file attached to an email
	/// </summary>
	public class Attachment:System.IComparable
	{
		private string name;
		private string mimeType;
		private string filePath;
		private string encodedFilePath;
		private int size;	
		
		/// <summary>
		/// Attachment object
		/// </summary>
		/// <param name="filePath">Attachment file path</param>
		public Attachment(string filePath)
		{
			if(File.Exists(filePath))
			{
				this.filePath = filePath;
				FileInfo fileIn = new FileInfo(filePath);
				mimeType = GetMimeType(fileIn.Extension);
				name = fileIn.Name;
				size = (int)fileIn.Length;
				encodedFilePath = Path.GetTempFileName();
				Encoder.ConvertToBase64(filePath, encodedFilePath);
			}
			else
				throw new FileNotFoundException("Attachment not found: " + filePath, filePath);
		}

		/// <summary>
		/// Deletes a temporary file if it exists
		/// </summary>
		~Attachment()
		{
			try
			{
				if(encodedFilePath != null)
				{
					FileInfo fi = new FileInfo(encodedFilePath);
					if(fi.Exists)
						fi.Delete();
				}
			}
			catch(ArgumentNullException){}
		}

		#region Public Attributes

		/// <summary>
		/// Attachment name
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
		/// Atatchment MIME type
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
		/// Attachment file path
		/// </summary>
		public string FilePath
        {
			get
			{
				return filePath;
			}
		}

		/// <summary>
		/// The size of the attachment in bytes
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
		/// The attachment file encoded into base 64
		/// </summary>
		internal string EncodedFilePath
        {
			get
			{
				return encodedFilePath;
			}
		}

		#endregion
		
		#region Private Method
		
		/// <summary>
		/// Retrieves the MIME type corresponding to attachment extension
		/// </summary>
		/// <param name="fileExtension">File extension</param>
		/// <returns>Attachment MIME type</returns>
		private string GetMimeType(string fileExtension)
		{
			try
			{
				RegistryKey extensionKey = Registry.ClassesRoot.OpenSubKey(fileExtension);
				string contentType = (string)extensionKey.GetValue("Content Type");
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
		/// Compare two attachments by name
		/// </summary>
		/// <param name="attachment">Another attachment</param>
		public int CompareTo(object attachment)
		{
			return this.Name.CompareTo(((Attachment)attachment).Name); 
		}
	}
}
