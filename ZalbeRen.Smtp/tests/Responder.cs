using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace ZalbeRen.Smtp.Tests
{
	/// <summary>
	/// Scripted SMTP/POP3 responder on 127.0.0.1 for one client. Rules are "KEY=reply" (the reply
	/// holds no '='): KEY is a whole received line or its first word, GREETING the reply on
	/// connect; an empty reply sends nothing, "close" closes the connection, an unknown line gets "500 unknown". After a 354 reply the lines up to "." are only
	/// recorded. Each reply goes out in one write; a '|' splits it into writes 100 ms apart.
	/// </summary>
	public sealed class Responder : IDisposable
	{
		public static readonly string[] SmtpRules = { "GREETING=220 test", "HELO=250 hello", "MAIL=250 ok", "RCPT=250 ok", "DATA=354 go", ".=250 queued", "QUIT=221 bye" };

		private readonly TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
		private readonly Dictionary<string, string> rules = new Dictionary<string, string>();
		private readonly StringBuilder received = new StringBuilder();
		private readonly Thread thread;

		public Responder(params string[] rules)
		{
			foreach (string rule in rules)
			{
				int i = rule.LastIndexOf('=');
				this.rules[rule.Substring(0, i)] = rule.Substring(i + 1);
			}
			listener.Start();
			thread = new Thread(Run) { IsBackground = true };
			thread.Start();
		}

		public int Port
		{
			get { return ((IPEndPoint)listener.LocalEndpoint).Port; }
		}

		/// <summary>All lines received, each ended by CRLF, once the client has closed.</summary>
		public string Received
		{
			get
			{
				thread.Join(5000);
				lock (received) return received.ToString();
			}
		}

		private void Run()
		{
			try
			{
				using (TcpClient client = listener.AcceptTcpClient())
				using (NetworkStream stream = client.GetStream())
				{
					StreamReader reader = new StreamReader(stream, Encoding.ASCII);
					bool inData = false;
					string line = "GREETING";
					do
					{
						if (line != "GREETING")
						{
							lock (received) received.Append(line + "\r\n");
						}
						if (inData && line != ".")
						{
							continue;
						}
						string reply;
						if (!rules.TryGetValue(line, out reply) && !rules.TryGetValue(line.Split(' ')[0], out reply))
						{
							reply = "500 unknown";
						}
						if (reply == "close")
						{
							break;
						}
						inData = reply.StartsWith("354");
						if (reply != string.Empty)
						{
							foreach (string part in (reply + "\r\n").Split('|'))
							{
								byte[] bytes = Encoding.ASCII.GetBytes(part);
								stream.Write(bytes, 0, bytes.Length);
								Thread.Sleep(reply.Contains("|") ? 100 : 0);
							}
						}
					}
					while ((line = reader.ReadLine()) != null);
				}
			}
			catch (Exception)
			{
				// The client closed the connection or never came.
			}
			finally
			{
				listener.Stop();
			}
		}

		public void Dispose()
		{
			listener.Stop();
		}

		/// <summary>A port on 127.0.0.1 where nothing listens.</summary>
		public static int FreePort()
		{
			TcpListener free = new TcpListener(IPAddress.Loopback, 0);
			free.Start();
			int port = ((IPEndPoint)free.LocalEndpoint).Port;
			free.Stop();
			return port;
		}
	}
}
