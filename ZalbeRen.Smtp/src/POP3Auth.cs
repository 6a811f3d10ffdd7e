using System;
using System.Net.Sockets;
using System.Net;
using System.Text;

using ZalbeRen.Smtp.Exceptions;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Enables POP3 before SMTP authentication
	/// </summary>
	public class POP3Auth
	{
		private string host="localhost";
		private int port=110; 
		private string username;
		private string password;
		private byte[] buffer=new byte[1024];
		private Socket socket;
		private  int receivedSize;
 
        
		/// <summary>
		/// Default POP3Auth 
		/// </summary>
		public POP3Auth()
		{
		}

		/// <summary>
		/// POP3Auth
		/// </summary>
		/// <param name="host">POP3 server name</param>
		/// <param name="username">POP3 username</param>
		/// <param name="password">POP3 password</param>
		public POP3Auth(string host, string username, string password)
		{
			this.Host=host;
			this.Username=username;
			this.Password=password; 
		}

		/// <summary>
		/// POP3 server name
		/// </summary>
		public string Host
		{
			get
			{
				return host;
			}
			set
			{
				host = value;
			}
		}

		/// <summary>
		/// POP3 port
		/// </summary>
		public int Port
		{
			get
			{
				return port;
			}
			set
			{
				if(value>0)
					port = value;
				else
					throw new ArgumentOutOfRangeException("Invalid port value");
			}
		}

		/// <summary>
		/// POP3 username
		/// </summary>
		public string Username
		{
			get
			{
				return username;
			}
			set
			{
				username = value;
			}
		}

		/// <summary>
		/// POP3 password
		/// </summary>
		public string Password
		{
			get
			{
				return password;
			}
			set
			{
				password = value;
			}
		}

		#region Private Methods

		/// <summary>
		/// Sends a request to the host
		/// </summary>
		/// <param name="s">Request parameters</param>
		private void SendToServer(string s) 
		{
			byte[] bytes = Encoding.ASCII.GetBytes(s);
			socket.Send(bytes);
		}

		/// <summary>
		/// Gets the response from the host
		/// </summary>
		/// <returns>POP3 reply code</returns>
		private string GetReply() 
		{
			string received=string.Empty;
			// Receive is called until the reply line has ended, so a reply split across packets
			// is read whole; zero bytes mean the server closed the connection.
			do
			{
				receivedSize=socket.Receive(buffer);
				received=received+Encoding.ASCII.GetString(buffer,0,receivedSize);
			}
			while(receivedSize>0 && !received.EndsWith("\n"));
			return received;
		}

		#endregion

		/// <summary>
		/// Enables POP3 before SMTP authentication
		/// </summary>
		public bool Auth()
		{
			#region Throw Exception			
			if(this.Host==string.Empty)
				throw new ArgumentException("Hostname is not valid");
			if(this.Username==string.Empty)
				throw new ArgumentException("Username is not valid");		
			#endregion 		

			#region Host connect
			try
			{
				IPHostEntry ipHost=Dns.Resolve(host);
				IPAddress ipAddress=ipHost.AddressList[0];
				IPEndPoint ipEnd=new IPEndPoint(ipAddress,port);
				socket=new Socket(AddressFamily.InterNetwork,SocketType.Stream,ProtocolType.Tcp);
				socket.Connect(ipEnd);
				if(GetReply().Substring(0,3)!="+OK")
					throw new Exception();
			}
			catch(Exception)
			{
				if(socket!= null)
					socket.Close();
				throw new UnableToConnectException();
			}
			#endregion 

			#region  username & password
			try
			{
				SendToServer("USER " + this.username + "\r\n");
				if(GetReply().Substring(0,3)!="+OK")
					throw new ApplicationException();

				SendToServer("PASS " + this.password + "\r\n");
				if(GetReply().Substring(0,3)!="+OK")
					throw new ApplicationException();			

				SendToServer("QUIT\r\n");
				if(GetReply().Substring(0,3)!="+OK")
					throw new ApplicationException();
				else
				{
					socket.Close();
					return true;
				}
			}
			catch(Exception)
			{
				socket.Close();
				throw new AuthFailedException();
			}
			#endregion
		}
	}
}
