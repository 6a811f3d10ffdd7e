using System;

namespace ZalbeRen.Smtp.Exceptions
{
    /// <summary>
    /// Thrown when authentication fails
    /// </summary>
    public class AuthFailedException:ApplicationException
    {
        /// <summary>
        /// AuthFailedException
        /// </summary>
        public AuthFailedException():base("Wrong password or username or auth not supported")
        {
        }
    }
}
