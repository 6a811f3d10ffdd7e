using System;

namespace ZalbeRen.Smtp.Exceptions
{
	/// <summary>
	/// Thrown when the MAIL FROM command fails
	/// </summary>
	public class MailfromErrorException : ApplicationException
	{
        /// <summary>
        /// MailfromErrorException
        /// </summary>
        public MailfromErrorException()
            : base("Unable to execute MAIL FROM command")
		{
		}
	}
}
