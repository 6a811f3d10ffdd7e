using System;

namespace ZalbeRen.Smtp.Exceptions
{
	/// <summary>
	/// Thrown when timeout occurs while processing the request
	/// </summary>
	public class TimeoutException:ApplicationException
	{
        /// <summary>
        /// TimeoutException
        /// </summary>
        public TimeoutException()
            : base("Timeout")
		{
		}
	}
}
