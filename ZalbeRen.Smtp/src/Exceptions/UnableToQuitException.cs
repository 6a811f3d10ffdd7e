using System;

namespace ZalbeRen.Smtp.Exceptions
{
	/// <summary>
	/// Thrown when quit command failes
	/// </summary>
	public class UnableToQuitException : ApplicationException
	{
        /// <summary>
        /// UnableToQuitException
        /// </summary>
        public UnableToQuitException()
            : base("Unable to execute QUIT command")
		{
		}
	}
}
