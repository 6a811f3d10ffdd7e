using System;
using System.Text;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Represents a charset string and an encoding transfer method
	/// corresponding to a charset enumerated value
	/// </summary>
	public class MailCharset
	{
		private string[,] charsets;
		private Charset charset;

		/// <summary>
		/// Default charset
		/// </summary>
		public MailCharset()
		{
			charsets=new string[,]{{"iso-8859-1","quoted-printable"},
								   {"utf-8","base64"},
								   {"us-ascii",""}};
			charset=Charset.iso_8859_1;
		}

		/// <summary>
		/// MailCharset object
		/// </summary>
		/// <param name="charset">Charset value</param>
		public MailCharset(Charset charset)
		{
			charsets=new string[,]{{"iso-8859-1","quoted-printable"},
				{"utf-8","base64"},
				{"us-ascii",""}};
			this.charset=charset;
		}

		/// <summary>
		/// String value of the specified charset 
		/// </summary>
		/// <returns>The specified charset</returns>
		public override string ToString()
		{
			return charsets[(int)charset,0];
		}

		/// <summary>
		/// Sets the current charset value
		/// </summary>
		/// <param name="charset">Charset value</param>
		public void SetCharset(Charset charset)
		{
			this.charset=charset;
		}

		/// <summary>
		/// Encoding tyoe string corresponding to the charset value
		/// </summary>
		/// <returns>The encoding type</returns>
		public string GetEncoding()
		{
			return charsets[(int)charset,1];
		}
	}
}
