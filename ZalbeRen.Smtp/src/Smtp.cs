using System;
using System.Collections;
using System.Net;
using System.Net.Sockets; 

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Main class used to send SMTP e-mails.
	/// </summary>
	public class Smtp
	{
		// VARIABLES // 

		// CONFIG SETTINGS
		private SmtpConfig config;
		private Message message;

		// RECEIVER
		private Socket socket;
		private byte[] buffer = new byte[1024];
		private int receivedSize;

		// STATUS
		private bool reply;
		private bool exit;
		private ApplicationException exception;

		// STREAM LOG
		private ArrayList logger = new ArrayList();

		/// <summary>
		/// Constructor.
		/// </summary>
		public Smtp()
		{}

		/// <summary>
		/// Sets SMTP Configuration
		/// </summary>
		public SmtpConfig Config
		{
			get
			{
				return this.config;
			}
			set
			{
				this.config = value;
			}
		}

		/// <summary>
		/// Sets message to send
		/// </summary>
		public ZalbeRen.Smtp.Message Message
		{
			get
			{
				return this.message;
			}
			set
			{
				this.message = value;
			}
		}

		/// <summary>
		/// Sends a string to the server socket.
		/// </summary>
		/// <param name="s">String to send.</param>
		/// <param name="hide">True if the log must be hidden.</param>
		private void SendToServer(string s, bool hide) 
		{
			byte[] bSend = System.Text.Encoding.ASCII.GetBytes(s);
			// The string is encoded as ASCII, so any character outside ASCII reaches the server as
			// '?'; non-ASCII text must already be encoded by the caller.
			socket.Send(bSend);
			
			if (config.Logging)
			{
				string hideString;
				// Credentials are sent with hide set, so the log keeps a placeholder instead of
				// the secret.
				if (hide)
				{
					hideString = "<hidden>";
				}
				else
				{
					hideString = s;
				}
				logger.Add("CLIENT:  " + hideString);
			}
		}

		/// <summary>
		/// Removes carriage returns and line feeds so a value stays on one protocol line.
		/// </summary>
		/// <param name="value">Value to write into a command or header.</param>
		/// <returns>Value without line breaks.</returns>
		private static string StripLineBreaks(string value)
		{
			if (value == null)
			{
				return value;
			}
			// Removing CR and LF keeps a value from ending the current line and starting a new
			// command or header.
			return value.Replace("\r", string.Empty).Replace("\n", string.Empty);
		}

		/// <summary>
		/// Doubles a dot that begins a line, so that no line of the body ends the DATA text.
		/// </summary>
		/// <param name="value">Body text that starts on a new line.</param>
		/// <returns>Body text with each line-starting dot doubled.</returns>
		private static string StuffDots(string value)
		{
			return ("\n" + value).Replace("\n.", "\n..").Substring(1);
		}

		/// <summary>
		/// Receives a reply from server socket.
		/// </summary>
		/// <returns>Reply sent by server.</returns>
		private string GetReply() 
		{
			string received = string.Empty;
			// Receive is called until the reply's last line, the one without '-' after the code,
			// has ended; so a multi-line or split reply is read whole. Zero bytes mean the server
			// closed the connection.
			do
			{
				receivedSize = socket.Receive(buffer);
				received = received + System.Text.Encoding.ASCII.GetString(buffer, 0, receivedSize);
			}
			while (receivedSize > 0 && !System.Text.RegularExpressions.Regex.IsMatch(received, "(^|\n)[0-9]{3}([^-\n][^\n]*)?\n$"));
			if (config.Logging)
			{
				logger.Add("SERVER:  " + received);
			}
			// Callers take the first three characters as the reply code, so an empty reply of zero
			// bytes makes Substring throw.
			return(received);
		}

		/// <summary>
		/// Gets the current log
		/// </summary>
		public string Log
		{
			get
			{
				string log = string.Empty;
				// Entries are joined with no separator; each logged string keeps its own CRLF,
				// which separates the lines.
				foreach (string s in logger)
				{
					if (log == string.Empty)
					{
						log = s;
					}
					else
					{
						log = log + s;
					}
				}
				return log;
			}
		}

		/// <summary>
		/// Gets date in RFC1123 standards format
		/// </summary>
		/// <returns>Date in RFC1123 format.</returns>
		private string GetRFC1123Date() 
		{       
			// DayOfWeek counts from Sunday as 0, which matches the order of the days array.
			int day = (int)DateTime.Now.DayOfWeek;
			int month = DateTime.Now.Month;
			string date = DateTime.Now.Day.ToString();
			if (date.Length == 1) 
			{
				date = "0" + date;
			}
			string year = DateTime.Now.Year.ToString();
			// The "zzz" offset such as "+02:00" becomes "+0200", the form a Date header uses.
			string zone = DateTime.Now.ToString("zzz").Replace(":", "");
			string hour = DateTime.Now.Hour.ToString();
			if (hour.Length == 1) 
			{
				hour = "0" + hour;
			}
			string minute = DateTime.Now.Minute.ToString();
			if (minute.Length == 1) 
			{
				minute = "0" + minute;
			}
			string second = DateTime.Now.Second.ToString();
			if (second.Length == 1) 
			{
				second = "0" + second;
			}
			string[] days = new string[]{"Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat"};
			string[] months = new string[]{"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"};
			// Example: Tuesday 5 March at 9:07:03 at +01:00 gives "Tue, 05 Mar <year> 09:07:03
			// +0100".
			string result = days[day] + ", " + date + " " + months[month-1] + " " + year + " " + hour + ":" + minute + ":" + second + " " + zone;
			return(result);
		}
  
		/// <summary>
		/// Executes the HELO command for SMTP.
		/// </summary>
		/// <returns>True if connection established.</returns>
		private bool HELO() 
		{
			SendToServer("HELO " + config.Host + "\r\n", false);
			// If the server rejects HELO, EHLO is tried before the connection is given up.
			if (GetReply().Substring(0,3) == "250") 
			{
				return true;
			}
			
			SendToServer("EHLO " + config.Host + "\r\n", false);
			if (GetReply().Substring(0,3) == "250") 
			{
				return true;
			}
			
			exception = new Exceptions.UnableToConnectException();
			return false;
		}
 
		/// <summary>
		/// Executes the AUTH command for SMTP.
		/// </summary>
		/// <returns>True if authentication success.</returns>
		private bool AUTH() 
		{
			string response;
			// The second column tells how credentials are sent: "1" base64-encodes them one by one,
			// "0" sends both in one base64 string, each after a NUL, as PLAIN takes them.
			string[,] authMethod = new string[,]
				{
					{"AUTH LOGIN", "1"}, 
					{"AUTH PLAIN", "0"}, 
					{"AUTH MSN"  , "1"}, 
					{"AUTH=LOGIN", "1"}
				};

			// Methods are tried in order, and the first one answered with 334 is used; a later
			// method is never tried after that.
			for (int i = 0; i <= authMethod.GetUpperBound(0); i++) 
			{
				SendToServer(authMethod[i,0] + "\r\n", false);
				if (GetReply().Substring(0,3) == "334") 
				{
					if (authMethod[i,1] == "0") 
					{
						SendToServer(Encoder.ConvertToBase64("\0" + config.Username + "\0" + config.Password) + "\r\n", true);
					}
					else
					{
						SendToServer(Encoder.ConvertToBase64(config.Username) + "\r\n", true);
						// The reply to the username is read only to keep replies in step; its code
						// is not checked.
						response = GetReply().Substring(0,3);
						SendToServer(Encoder.ConvertToBase64(config.Password) + "\r\n", true);
					}
	
					// 235 or 250 after the password counts as a successful login.
					response = GetReply().Substring(0,3);				

					if (response == "235" || response == "250")
					{
						return true;
					}
					
					exception = new Exceptions.AuthFailedException();
					return false;
				}
			}
			// When no method gets 334 the send goes on without logging in.
			return true;
		}

		/// <summary>
		/// Executes the MAIL FROM command for SMTP.
		/// </summary>
		/// <returns>True if send is succeeded.</returns>
		private bool MAIL_FROM() 
		{
			SendToServer("MAIL FROM:<" + StripLineBreaks(message.From.Address) + ">\r\n", false);
			if (GetReply().Substring(0,3) == "250") 
			{
				return true;
			}
			else
			{
				exception = new Exceptions.MailfromErrorException();
				return false;
			}
		}
  
		/// <summary>
		/// Executes the RCPT TO command for SMTP.
		/// </summary>
		/// <returns>True if at least one user is accepted.</returns>
		private bool RCPT_TO() 
		{
			string response = string.Empty;
			bool acceptedOne = false;

			foreach (Email email in message.To)
			{
				SendToServer("RCPT TO:<" + StripLineBreaks(email.Address) + ">\r\n", false);
				if (GetReply().Substring(0,3) == "250") 
				{
					acceptedOne = true;
				}
			}

			if (acceptedOne)
			{
				// CC and BCC addresses are sent only after a To address was accepted; their reply
				// codes do not affect the result.
				foreach (Email email in message.CC)
				{
					SendToServer("RCPT TO:<" + StripLineBreaks(email.Address) + ">\r\n", false);
					response = GetReply().Substring(0,3);
				}
    
				foreach (Email email in message.BCC)
				{
					SendToServer("RCPT TO:<" + StripLineBreaks(email.Address) + ">\r\n", false);
					response = GetReply().Substring(0,3);
				}
				return acceptedOne;
			}
			else
			{
				exception = new Exceptions.RcptErrorException();
				return false;
			}
		}

		/// <summary>
		/// Executes the DATA command for SMTP.
		/// </summary>
		/// <returns>True if send is sucessful.</returns>
		private bool DATA() 
		{
			string tos;
			Random rnd = new Random((int)DateTime.Now.Ticks);
			// Two generators seeded from the tick count and its complement give the boundary two
			// numbers, making a clash with body text unlikely.
			string boundary = "Part." + Convert.ToString(rnd.Next()) + "." + Convert.ToString((new Random(~(int)DateTime.Now.Ticks)).Next());
			string bodyText = message.Body;

			SendToServer("DATA\r\n", false);
			// 354 means the server now takes the message text; any other code ends in
			// DataErrorException.
			if (GetReply().Substring(0,3) == "354") 
			{
				//Message priority
				SendToServer("X-Priority: " + ((int)message.Priority).ToString() + "\r\n", false);

				//Mailer
				SendToServer(config.Mailer + "\r\n", false);
				
				//Custom header
				if (message.Headers.Count > 0) 
				{
					for (int i = 0; i < message.Headers.Count; i++) 
					{
						// Each custom header is flattened to one line so a value cannot add
						// headers of its own.
						SendToServer(StripLineBreaks(message.Headers.Keys[i]) + ": " + StripLineBreaks(message.Headers[message.Headers.Keys[i]]) + "\r\n", false);
					}
				}

				//Message date
				SendToServer("Date: " + GetRFC1123Date() + "\r\n", false);

				//From
				if (message.From.Name != string.Empty)
				{
					SendToServer("From: \"" + Encoder.ConvertHeader(StripLineBreaks(message.From.Name), message.Charset) + "\" <" + StripLineBreaks(message.From.Address) + "> " + "\r\n", false);
				}
				else
				{
					SendToServer("From: " + StripLineBreaks(message.From.Address) + "\r\n", false);
				}

				//To
				if (message.To.Count > 0) 
				{
					tos = string.Empty;
					foreach (Email email in message.To)
					{
						if (tos == string.Empty)
						{
							if (email.Name != string.Empty) 
							{
								tos = "\"" + Encoder.ConvertHeader(StripLineBreaks(email.Name), message.Charset) + "\" <" + StripLineBreaks(email.Address) + ">";
							}
							else
							{
								tos = StripLineBreaks(email.Address);
							}
						}
						else
						{
							if (email.Name != string.Empty) 
							{
								tos = tos + ", " + "\"" + Encoder.ConvertHeader(StripLineBreaks(email.Name), message.Charset) + "\" <" + StripLineBreaks(email.Address) + ">";
							}
							else
							{
								// Entries without a display name are joined by "," with no space,
								// while named entries use ", ".
								tos = tos + "," + StripLineBreaks(email.Address);
							}
						}
					}
					
					SendToServer("To: " + tos + "\r\n", false);
				}
				
				//CC
				if (message.CC.Count > 0) 
				{
					tos = string.Empty;
					foreach (Email email in message.CC)
					{
						if (tos == string.Empty)
						{
							if (email.Name != string.Empty) 
							{
								tos = "\"" + Encoder.ConvertHeader(StripLineBreaks(email.Name), message.Charset) + "\" <" + StripLineBreaks(email.Address) + ">";
							}
							else
							{
								tos = StripLineBreaks(email.Address);
							}
						}
						else
						{
							if (email.Name != string.Empty) 
							{
								tos = tos + ", " + "\"" + Encoder.ConvertHeader(StripLineBreaks(email.Name), message.Charset) + "\" <" + StripLineBreaks(email.Address) + ">";
							}
							else
							{
								tos = tos + "," + StripLineBreaks(email.Address);
							}
						}
					}

					SendToServer("CC: " + tos + "\r\n", false);
				}
								
				//Subject
				SendToServer("Subject: " + Encoder.ConvertSubject(StripLineBreaks(message.Subject), message.Charset) + "\r\n", false); 
    
				//Mime Version
				SendToServer("MIME-Version: 1.0\r\n", false); 

				//Message header
				if (message.Images.Count > 0)
				{
					// Embedded images need multipart/related so the HTML can refer to them by
					// Content-ID.
					SendToServer("Content-Type: multipart/related; boundary=\"" + boundary + "\"\r\n", false);
				}
				else
				{
					SendToServer("Content-Type: multipart/mixed; boundary=\"" + boundary + "\"\r\n", false);
				}

				SendToServer("\r\n", false);

				//Email begins
				SendToServer("--" + boundary + "\r\n", false);
				
				//Message content type
				if (message.HTMLBody)
				{
					SendToServer("Content-Type: text/html; charset=\"" + message.Charset.ToString() + "\"\r\n", false); 
				}
				else
				{
					SendToServer("Content-Type: text/plain; charset=\"" + message.Charset.ToString() + "\"\r\n", false); 
				}
				if (message.Charset.GetEncoding() != string.Empty)
				{
					// The blank line after this header ends the part headers; with no transfer
					// encoding the body branch sends that blank line itself.
					SendToServer("Content-Transfer-Encoding: " + message.Charset.GetEncoding() + "\r\n\r\n", false);
				}

				//Set embedded imagens on messageBody
				if (message.Images.Count > 0 && message.HTMLBody)
				{
					foreach (Image image in message.Images)
					{
						// Each spelling of src with the image path is rewritten to a cid:
						// reference matching that image's Content-ID part. Only these exact
						// spacing, quoting and case forms are matched.
						bodyText = bodyText.Replace("src="                    + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src ="                   + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src= "                   + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src = "                  + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src=\""  + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src =\"" + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src= \"" + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src = \""  + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src='"   + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src ='"  + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src= '"  + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("src = '"  + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC="                    + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC ="                   + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC= "                   + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC = "                  + image.FilePath, "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC=\""  + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC =\"" + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC= \"" + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC = \""  + image.FilePath + "\"", "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC='"   + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC ='"  + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC= '"  + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
						bodyText = bodyText.Replace("SRC = '"  + image.FilePath + "'" , "src=\""                    + "cid:" + image.ID + "\"");
					}
				}

				//Message body convert to QP if necessary and then send
				if (message.Charset.GetEncoding() == "quoted-printable")
				{
					SendToServer(StuffDots(Encoder.ConvertToQP(bodyText)) + "\r\n\r\n", false);
				}
				else if (message.Charset.GetEncoding() == "base64")
				{
					Queue queue = new Queue();
					string encodedBody = Encoder.ConvertToBase64(bodyText); 
					if (encodedBody != string.Empty)
					{
						// The base64 text is split into lines of 500 characters; 1200 characters
						// give two full lines and a last line of 200.
						int lineCount = encodedBody.Length/500;
						for (int i=0;i<lineCount+1;i++)
						{
							if (encodedBody.Length < 500)
							{
								if (encodedBody != string.Empty)
								{
									queue.Enqueue(encodedBody);
								}
								break;
							}
							queue.Enqueue(encodedBody.Substring(0,500));
							encodedBody = encodedBody.Substring(500);
						}

						while (queue.Count > 0)
						{
							SendToServer(queue.Dequeue() + "\r\n", false);
						}

						SendToServer("\r\n", false);
					}
				}
				else if (message.Charset.GetEncoding() == "")
				{
					SendToServer("\r\n" + StuffDots(bodyText) + "\r\n\r\n", false);
				}

				//Attachments
				if (message.Attachments.Count > 0)
				{
					foreach (Attachment attachment in message.Attachments)
					{
						SendToServer("--" + boundary + "\r\n", false);
						SendToServer("Content-Type: " + StripLineBreaks(attachment.MimeType) + "; " + "name=\"" + StripLineBreaks(attachment.Name) + "\"" + "\r\n", false);
						SendToServer("Content-Transfer-Encoding: base64\r\n", false);
						SendToServer("Content-Disposition: attachment; filename=\"" + StripLineBreaks(attachment.Name) + "\"" + "\r\n\r\n", false);

						Queue queue = new Queue();
						System.IO.FileStream iFile = new System.IO.FileStream(attachment.EncodedFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read);
						// The file at EncodedFilePath is read 76 bytes at a time and each chunk is
						// sent as one line, so it must already hold base64 text.
						while (iFile.Position != iFile.Length)
						{
							byte[] buffer = new byte[76];
							int count = iFile.Read(buffer, 0 ,76);
							queue.Enqueue(System.Text.Encoding.UTF8.GetString(buffer, 0, count));
						}
						iFile.Close();

						while (queue.Count > 0)
						{
							SendToServer(queue.Dequeue() + "\r\n", false);
						}

						SendToServer("\r\n", false);
					}
				}

				//Embedded Images
				if (message.HTMLBody && message.Images.Count > 0)
				{
					foreach (Image image in message.Images)
					{
						SendToServer("--" + boundary + "\r\n", false);
						SendToServer("Content-Type: " + StripLineBreaks(image.MimeType) + "; " + "name=\"" + StripLineBreaks(image.Name) + "\"" + "\r\n", false);
						SendToServer("Content-Transfer-Encoding: base64\r\n", false);
						SendToServer("Content-ID: <" + StripLineBreaks(image.ID) + ">\r\n\r\n", false);
		
						Queue queue = new Queue();
						System.IO.FileStream iFile = new System.IO.FileStream(image.EncodedFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read);
						while (iFile.Position != iFile.Length)
						{
							byte[] buffer = new byte[76];
							int count = iFile.Read(buffer, 0 ,76);
							queue.Enqueue(System.Text.Encoding.UTF8.GetString(buffer, 0, count));
						}
						iFile.Close();

						while (queue.Count > 0)
						{
							SendToServer(queue.Dequeue() + "\r\n", false);
						}

						SendToServer("\r\n", false);
					}
				}
				
				//End of message
				SendToServer("--" + boundary + "--" + "\r\n", false);
				// A lone dot on a line ends the DATA text, and the server then answers with its
				// final code.
				SendToServer("." + "\r\n", false); 
     
				if (GetReply().Substring(0,3) == "250") 
				{
					return true;
				}
			}

			exception = new Exceptions.DataErrorException();
			return false;
		}

		/// <summary>
		/// Executes the QUIT command for SMTP.
		/// </summary>
		/// <returns>True if command succeeded.</returns>
		private bool QUIT() 
		{
			SendToServer("QUIT\r\n", false);
			if (GetReply().Substring(0,3) == "221") 
			{
				return true;
			}
			
			exception = new Exceptions.UnableToQuitException();
			return false;
		}

		/// <summary>
		/// Executes the SMTP commands.
		/// </summary>
		private void Execute()
		{
			// Execute runs on a worker thread; reply, exception and exit are the only results
			// SendMail reads back from it.
			reply = false;

			try
			{
				if (HELO()) 
				{
					bool doSend = true;
					// AUTH runs only when a username is set; a null username also counts as set and
					// goes through AUTH.
					if (config.Username != string.Empty)
					{
						doSend = AUTH();
					}
    
					if (doSend && MAIL_FROM() && RCPT_TO() && DATA() && QUIT()) 
					{
						reply = true;
					}
				}
			}
			catch (Exception)
			{
				// The server closed the connection or the socket failed during the dialogue.
				exception = new Exceptions.UnableToConnectException();
			}
			// The socket is closed on every path, whether a step failed or all succeeded.
			socket.Close();
			
			// Setting exit last tells the waiting loop in SendMail that reply and exception are
			// final.
			exit = true;
		}

		/// <summary>
		/// Sends the message
		/// </summary>
		/// <returns>True if mail is sent.</returns>
		public bool SendMail()
		{
			// Each send starts with an empty log and no stored exception, so results of an earlier
			// send never leak into this one.
			logger.Clear();
			exception = null;

			//connect to server
			try
			{
				IPHostEntry ihe = Dns.Resolve(config.Host);
				// Only the first resolved address is used, and the socket is IPv4 only.
				IPAddress ip = ihe.AddressList[0];
				IPEndPoint ipe = new IPEndPoint(ip, config.Port); 
				socket = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
				socket.Connect(ipe);
				
				//verify if server is reachable, this is IMPORTANT 
				if (GetReply().Substring(0,3) != "220") 
				{
					throw new Exception();
				}
			}
			catch (Exception) 
			{
				if (socket != null)
				{
					socket.Close();
				}
				throw new Exceptions.UnableToConnectException();
			}
    
			//start separate thread responsible to send the message
			System.Threading.ThreadStart start = new System.Threading.ThreadStart(Execute);
			System.Threading.Thread runner = new System.Threading.Thread(start);
			// exit is cleared before the worker starts, so a worker that finishes at once is not
			// missed.
			exit = false;
			runner.Start();

			//wait for exit with timeout checkout
			DateTime started = DateTime.Now;
			while (!exit)
			{
				// DoEvents keeps a Windows Forms caller responsive while this loop waits for the
				// worker thread.
				System.Windows.Forms.Application.DoEvents();
				if (started.AddSeconds(config.Timeout) < DateTime.Now)
				{
					// On timeout the worker is aborted and the socket closed before
					// TimeoutException is thrown.
					runner.Abort();
					socket.Close();
					throw new Exceptions.TimeoutException();
				}
			}
			
			//if an exception is thrown, let's fire it!
			if (exception != null) 
			{
				// A protocol step that failed stored its exception, which is thrown here on the
				// calling thread.
				throw exception;
			}

			//the result
			return reply;
		}
	}
}
