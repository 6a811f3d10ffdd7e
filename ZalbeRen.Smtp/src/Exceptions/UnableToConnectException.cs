using System;

namespace ZalbeRen.Smtp.Exceptions
{
	/// <summary>
	/// Thrown if connection to the server fails
	/// </summary>
	public class UnableToConnectException:ApplicationException
	{
        /// <summary>
        /// UnableToConnectException
        /// </summary>
        public UnableToConnectException()
            : base("Connection error")
		{
		}
	}
}
