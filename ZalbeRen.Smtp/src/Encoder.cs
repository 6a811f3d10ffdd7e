using System;
using System.IO;
using System.Text;
using System.Security.Cryptography;

namespace ZalbeRen.Smtp
{
	internal class Encoder
	{
		private Encoder(){}

		#region Internal Methods
		
		/// <summary>
		/// Encodes a file to base 64
		/// </summary>
		/// <param name="inputFilePath">Path to the file to be encoded</param>
		/// <param name="outputFilePath">The encoded file path</param>
		internal static void ConvertToBase64(string inputFilePath,string outputFilePath)
		{
			FileStream inFile = new FileStream(inputFilePath, FileMode.OpenOrCreate, FileAccess.Read);
			FileStream outFile = new FileStream(outputFilePath, FileMode.Create, FileAccess.Write);
			outFile.SetLength(0);
			ToBase64Transform transform = new ToBase64Transform();
			Byte[] bytearrayinput = new Byte[inFile.Length];
			long rdlen = 0;
			long totlen = inFile.Length;
			int len;

			CryptoStream encStream=new CryptoStream(outFile,transform,CryptoStreamMode.Write);
			while(rdlen < totlen) 
			{
				len = inFile.Read(bytearrayinput,0,(int)inFile.Length);
				if(len <= 0)
					break;
				encStream.Write(bytearrayinput,0,len);
				rdlen = rdlen + len;
			}
			encStream.Close();
			outFile.Close();
			inFile.Close();
		}

		/// <summary>
		/// Encodes a string to BASE 64
		/// </summary>
		/// <param name="s">The string to be encoded</param>
		/// <returns>Base 64 encoded string</returns>
		internal static string ConvertToBase64(string s)
		{
			return Convert.ToBase64String(Encoding.UTF8.GetBytes(s));
		}

		/// <summary>
		/// Encodes the subject using the specified encoding type
		/// </summary>
		/// <param name="s">Text to be encoded</param>
		/// <param name="charset">Encoding type</param>
		/// <returns>Encoded string</returns>
		internal static string ConvertSubject(string s, MailCharset charset)
		{
			if(s == string.Empty || s==null)
				return string.Empty;
			
			string encodedSubject=string.Empty;
			switch (charset.GetEncoding())
			{
				case "quoted-printable":
				{
					encodedSubject = "=?" + charset.ToString() + "?Q?" + ConvertToQ(s, charset) + "?=";
					break;
				}
				case "base64":
				{
					encodedSubject = "=?" + charset.ToString() + "?B?" + ConvertToBase64(s) + "?=";
					break;
				}
				case "":
				{
					encodedSubject = s;
					break;
				}
			}

			return encodedSubject;
		}

		/// <summary>
		/// Encodes the header using the specified encoding type
		/// </summary>
		/// <param name="s">Text to be encoded</param>
		/// <param name="charset">Encoding type</param>
		/// <returns>Encoded string</returns>
		internal static string ConvertHeader(string s, MailCharset charset)
		{
			if(s == string.Empty || s==null)
				return string.Empty;
			
			string encodedHeader=string.Empty;
			switch (charset.GetEncoding())
			{
				case "quoted-printable":
				{
					encodedHeader = "=?" + charset.ToString() + "?Q?" + ConvertToQ(s, charset) + "?=";
					break;
				}
				case "base64":
				{
					encodedHeader = "=?" + charset.ToString() + "?B?" + ConvertToBase64(s) + "?=";
					break;
				}
				case "":
				{
					encodedHeader = s;
					break;
				}
			}

			return encodedHeader;
		}

		/// <summary>
		/// Encodes a string to the Q encoding of a header's encoded word
		/// </summary>
		/// <param name="s">Text to be encoded</param>
		/// <param name="charset">Encoding type</param>
		/// <returns>Encoded string</returns>
		internal static string ConvertToQ(string s, MailCharset charset)
		{
			// '_' stands for a space in a word, and white space or '?' would end it; a soft line
			// break ends the word and folds the header into a new one.
			return ConvertToQP(s).Replace("_", "=5F").Replace("?", "=3F").Replace(" ", "_").Replace("\t", "=09").Replace("=\r\n", "?=\r\n =?" + charset.ToString() + "?Q?");
		}

		/// <summary>
		/// Encodes a string to quoted-printable
		/// </summary>
		/// <param name="s">Text to be encoded</param>
		/// <returns>Encoded string</returns>
		internal static string ConvertToQP(string s)
		{
			if(s == string.Empty || s==null)
				return string.Empty;

			char[] crlf = Environment.NewLine.ToCharArray();
			char[] input = s.ToCharArray();
			char c;
			int position = 1;
			int lineStart = 0;
			StringBuilder qp = new StringBuilder();
            
			for (int i = 0; i < s.Length; i++)
			{
				c = input[i];
				if (c == crlf[0])
				{
					if (qp.Length > 0 && qp[qp.Length - 1] == ' ')
						qp.Remove(qp.Length - 1, 1).Append("=20");
					if (qp.Length > 0 && qp[qp.Length - 1] == '\t')
						qp.Remove(qp.Length - 1, 1).Append("=09");
					qp.Append("\r\n");
					i += (crlf.Length - 1);
					lineStart = position;
                    continue;
                }

				if (c > 126 || (c < 32 && c != '\t') || c == '=')
				{
					qp.Append("=" + ((byte)c).ToString("X2"));
					position += 3;
				}
				else
				{
					qp.Append(c);
					position++;
				}
				if (position > lineStart + 70)
				{
					qp.Append("=\r\n");
					lineStart = position;
				}   
			}
			
			return qp.ToString();
		}

		#endregion
	}
}
