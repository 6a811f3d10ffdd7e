using System;

namespace ZalbeRen.Smtp.Exceptions
{
	/// <summary>
	/// Thrown when the DATA command fails
	/// </summary>
	public class DataErrorException : ApplicationException
	{
        /// <summary>
        /// DataErrorException
        /// </summary>
        public DataErrorException()
            : base("Unable to execute DATA command")
		{
		}
	}
}
