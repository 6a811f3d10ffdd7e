using System;

namespace ZalbeRen.Smtp.Exceptions
{
	/// <summary>
	/// Thrown when the RCPT TO command fails
	/// </summary>
	public class RcptErrorException:ApplicationException
	{
        /// <summary>
        /// RcptErrorException
        /// </summary>
        public RcptErrorException()
            : base("Unable to execute RCPT TO command")
		{
		}
	}
}
