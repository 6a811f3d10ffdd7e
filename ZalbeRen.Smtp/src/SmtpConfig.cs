using System;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Smtp Configuration
	/// </summary>
	public class SmtpConfig
	{
		private string username;
		private string password;
		private string host = "localhost";
		private int port = 25;
		/// <summary>
		/// Timeout is in seconds and is the whole time allowed for one send after connecting.
		/// </summary>
		private int timeout = 30;
		/// <summary>
		/// This is sent as a complete header line, name included, right after the priority header.
		/// </summary>
		private string mailer = "X-Mailer: ZalbeRen.Smtp";
		private bool logging = false;
		
		/// <summary>
		/// Default constructor
		/// </summary>
		public SmtpConfig()
		{}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="host">Smtp hostname or IP</param>
		public SmtpConfig(string host)
		{
			this.Host = host;
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="host">Smtp hostname or IP</param>
		/// <param name="username">Smtp username</param>
		/// <param name="password">Smtp password</param>
		public SmtpConfig(string host, string username, string password)
		{
			this.Host = host;
			this.Username = username;
			this.Password = password;
		}

		/// <summary>
		/// Enable or disable logging.
		/// </summary>
		public bool Logging
		{
			get
			{
				return this.logging;
			}
			set
			{
				this.logging = value;
			}
		}

		/// <summary>
		/// Gets/Sets Smtp Server.
		/// </summary>
		public string Host
		{
			get
			{
				return this.host;
			}
			set
			{
				this.host = value;
			}
		}

		/// <summary>
		/// Gets/Sets Smtp Port. 
		/// </summary>
		public int Port
		{
			get
			{
				return this.port;
			}
			set
			{
				// Zero and negative ports are rejected; the upper limit is not checked here.
				if (value > 0)
				{
					this.port = value;
				}
				else
				{
					throw new ArgumentOutOfRangeException("Invalid port value");
				}
			}
		}
		
		/// <summary>
		/// Gets/Sets Smtp Username.
		/// </summary>
		public string Username
		{
			get
			{
				return this.username;
			}
			set
			{
				this.username = value;
			}
		}

		/// <summary>
		/// Gets/Sets Smtp Password.
		/// </summary>
		public string Password
		{
			get
			{
				return this.password;
			}
			set
			{
				this.password = value;
			}
		}
		
		/// <summary>
		/// Gets/Sets Timeout in seconds.
		/// </summary>
		public int Timeout
		{
			get
			{
				return this.timeout;
			}
			set
			{
				this.timeout = value;
			}
		}

		/// <summary>
		/// Gets the Mailer string.
		/// </summary>
		public string Mailer
		{
			get
			{
				return this.mailer;
			}
		}
	}
}
