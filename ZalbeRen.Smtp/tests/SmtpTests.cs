/*
 * Tests the Smtp and POP3Auth clients end to end against a scripted Responder on loopback. Each
 * test starts a server with its rules, points a client at that server's port, sends, and then
 * checks either the lines the server recorded or the exception thrown. Received is read only after
 * SendMail, because it waits for the server thread to finish. Headers and Part cut that transcript
 * into the header block and one encoded body part. Credential hiding and timing are checked
 * through the client's Log and a Stopwatch.
 */
using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Xunit;
using ZalbeRen.Smtp.Exceptions;

namespace ZalbeRen.Smtp.Tests
{
	public class SmtpTests
	{
		/// <summary>
		/// Extra rules come after the defaults, and Responder stores rules by key, so a later rule
		/// replaces a default one: "HELO=502 no" overrides "HELO=250 hello".
		/// </summary>
		private static string[] SmtpWith(params string[] rules)
		{
			return Responder.SmtpRules.Concat(rules).ToArray();
		}

		private static Smtp Client(int port, string username)
		{
			// Logging is on so that the tests can inspect smtp.Log. Tests without an AUTH rule
			// pass an empty username, and the login and failure tests pass a non-empty one.
			SmtpConfig config = new SmtpConfig("127.0.0.1", username, "secret") { Port = port, Timeout = 5, Logging = true };
			ArrayList to = new ArrayList { new Email("to@example.org") };
			return new Smtp { Config = config, Message = new Message(new Email("from@example.org", "Absender"), to, "Grüße", "Grüße aus Köln") };
		}

		/// <summary>The message headers: from DATA up to the first blank line.</summary>
		private static string Headers(string received)
		{
			// The slice starts at the DATA command and ends at the first blank line after it. If
			// no DATA line was received, start is -1 and the second IndexOf throws.
			int start = received.IndexOf("DATA\r\n");
			return received.Substring(start, received.IndexOf("\r\n\r\n", start) - start);
		}

		/// <summary>The lines of the body part sent with the given transfer encoding.</summary>
		private static string[] Part(string received, string encoding)
		{
			// The regex captures the non-empty CRLF-ended lines after this part's header and blank
			// line, up to the next blank line. Without a match, Groups[1] is empty and so is the
			// returned array.
			string part = Regex.Match(received, "\r\nContent-Transfer-Encoding: " + encoding + "\r\n\r\n((?:.+\r\n)+)\r\n").Groups[1].Value;
			return part.Split(new[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries);
		}

		private static string TempFile(string name, string content)
		{
			// Each file gets its own fresh GUID directory, so it keeps exactly the name given; the
			// attachment test checks that name in Content-Disposition.
			string directory = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
			Directory.CreateDirectory(directory);
			string path = Path.Combine(directory, name);
			File.WriteAllText(path, content);
			return path;
		}

		[Fact]
		public void SendsToCcAndBccWithQuotedPrintableBody()
		{
			using (Responder server = new Responder(Responder.SmtpRules))
			{
				Smtp smtp = Client(server.Port, "");
				smtp.Message.To.Add(new Email("second@example.org", "Anna Zweiter"));
				// The '?' and '_' must be encoded inside the word, and the 70 extra characters
				// push the subject past one encoded word.
				smtp.Message.Subject = "Grüße? Ja_gern " + new string('x', 70);
				smtp.Message.CC.Add(new Email("cc@example.org", ""));
				smtp.Message.BCC.Add(new Email("bcc@example.org"));
				smtp.Message.Priority = Message.MailPriority.High;
				smtp.Message.AddHeader("X-Test", "eins\r\nzwei");
				// The '=' must become =3D, the 100 x's force soft line breaks, and the final line
				// holding only "." tests dot stuffing.
				smtp.Message.Body = "Grüße aus Köln, a = b " + new string('x', 100) + Environment.NewLine + ".";

				Assert.True(smtp.SendMail());
				string received = server.Received;
				string headers = Headers(received);
				// The envelope is expected to list To, then CC, then BCC addresses, each in its
				// own RCPT TO.
				Assert.Contains("MAIL FROM:<from@example.org>\r\nRCPT TO:<to@example.org>\r\nRCPT TO:<second@example.org>\r\nRCPT TO:<cc@example.org>\r\nRCPT TO:<bcc@example.org>\r\nDATA\r\n", received);
				Assert.Matches("\r\nTo: .*<to@example.org>, \"=\\?iso-8859-1\\?Q\\?Anna_Zweiter\\?=\" <second@example.org>\r\n", headers);
				Assert.Contains("\r\nCC: cc@example.org\r\n", headers);
				Assert.DoesNotContain("bcc@", headers);
				// The CRLF inside the custom header value is expected to be removed, giving
				// "einszwei".
				Assert.Contains("\r\nX-Priority: 2\r\nX-Mailer: ZalbeRen.Smtp\r\nX-Test: einszwei\r\n", headers);
				// A long subject is folded into a second encoded word.
				Assert.Matches("\r\nSubject: =\\?iso-8859-1\\?Q\\?Gr=FC=DFe=3F_Ja=5Fgern_x+\\?=\r\n =\\?iso-8859-1\\?Q\\?x+\\?=\r\n", headers);
				Assert.Contains("Content-Type: text/plain; charset=\"iso-8859-1\"\r\nContent-Transfer-Encoding: quoted-printable\r\n\r\nGr=FC=DFe aus K=F6ln, a =3D b xxx", received);
				// Quoted-printable lines end with a soft break before 76 characters.
				Assert.All(Part(received, "quoted-printable"), line => Assert.True(line.Length <= 76, line));
				// A line of the body that begins with a dot gets a second dot.
				Assert.Equal("..", Part(received, "quoted-printable").Last());
				// The message must end with the lone-dot terminator and then QUIT.
				Assert.EndsWith("\r\n.\r\nQUIT\r\n", received);
			}
		}

		[Fact]
		public void SendsUtf8BodyAsBase64AfterEhlo()
		{
			// This server only knows EHLO, so the library falls back from HELO; the EHLO reply has
			// two lines that arrive apart.
			using (Responder server = new Responder(SmtpWith("HELO=502 no", "EHLO=250-hello\r\n|250 SIZE 1000")))
			{
				Smtp smtp = Client(server.Port, "");
				smtp.Message.Charset = new MailCharset(Charset.utf_8);
				// Each repetition is 22 characters but 29 UTF-8 bytes, so 30 repetitions give 870
				// bytes and 1160 base64 characters, which the test expects split over exactly
				// three lines.
				smtp.Message.Body = string.Concat(Enumerable.Repeat("Grüße aus Köln – 10 € ", 30));

				Assert.True(smtp.SendMail());
				string received = server.Received;
				// The subject is expected as a B-encoded word of its UTF-8 bytes.
				Assert.Contains("\r\nSubject: =?utf-8?B?" + Convert.ToBase64String(Encoding.UTF8.GetBytes("Grüße")) + "?=\r\n", received);
				string[] lines = Part(received, "base64");
				Assert.Equal(3, lines.Length);
				Assert.Equal(smtp.Message.Body, Encoding.UTF8.GetString(Convert.FromBase64String(string.Concat(lines))));
			}
		}

		[Fact]
		public void SendsHtmlWithAttachmentAndEmbeddedImage()
		{
			string attachmentPath = TempFile("Bericht.txt", "Werte der Woche");
			// The image content is plain text; only its base64 transport and Content-ID are
			// checked.
			string imagePath = TempFile("logo.png", "kein echtes Bild");
			using (Responder server = new Responder(Responder.SmtpRules))
			{
				Smtp smtp = Client(server.Port, "");
				smtp.Message.Charset = new MailCharset(Charset.us_ascii);
				smtp.Message.HTMLBody = true;
				// The src path is expected to be replaced by a cid: reference, and the final "."
				// line should come out as "..".
				smtp.Message.Body = "<p><img src=\"" + imagePath + "\"></p>\r\n.";
				smtp.Message.Attachments.Add(new Attachment(attachmentPath));
				smtp.Message.Images.Add(new Image(imagePath));

				Assert.True(smtp.SendMail());
				string received = server.Received;
				Assert.Contains("\r\nContent-Type: multipart/related; boundary=", Headers(received));
				// The Content-ID is taken from the header directly before the image's base64 line,
				// which ties that id to the image part.
				string id = Regex.Match(received, "\r\nContent-ID: <(.+)>\r\n\r\n" + Convert.ToBase64String(Encoding.UTF8.GetBytes("kein echtes Bild")) + "\r\n").Groups[1].Value;
				Assert.NotEmpty(id);
				Assert.Contains("Content-Type: text/html; charset=\"us-ascii\"\r\n\r\n<p><img src=\"cid:" + id + "\"></p>\r\n..\r\n", received);
				Assert.Contains("Content-Disposition: attachment; filename=\"Bericht.txt\"\r\n\r\n" + Convert.ToBase64String(Encoding.UTF8.GetBytes("Werte der Woche")) + "\r\n", received);
			}
		}

		/// <summary>
		/// Each data row holds an AUTH rule followed by one rule per credential line, keyed by the
		/// exact line the client must send.
		/// </summary>
		[Theory]
		[InlineData("AUTH LOGIN=334 VXNlcm5hbWU6", "Ym9i=334 UGFzc3dvcmQ6", "c2VjcmV0=235 ok")]
		[InlineData("AUTH PLAIN=334", "AGJvYgBzZWNyZXQ==235 ok")]
		public void LogsInAndHidesCredentialsInLog(params string[] rules)
		{
			using (Responder server = new Responder(SmtpWith(rules)))
			{
				Smtp smtp = Client(server.Port, "bob");
				// The credential lines are the keys of the rules after the AUTH command.
				string credentials = string.Concat(rules.Skip(1).Select(rule => "\r\n" + rule.Substring(0, rule.LastIndexOf('='))));

				Assert.True(smtp.SendMail());
				Assert.Contains(credentials + "\r\nMAIL FROM:", server.Received);
				// One hidden log entry is expected per credential line: two for LOGIN and one for
				// PLAIN.
				Assert.Equal(rules.Length - 1, Regex.Matches(smtp.Log, "CLIENT:  <hidden>SERVER:  ").Count);
				// Neither the plain nor the encoded credentials may appear in the log.
				Assert.All(new[] { "bob", "Ym9i", "secret", "c2VjcmV0", "AGJvYgBzZWNyZXQ" }, secret => Assert.DoesNotContain(secret, smtp.Log));
			}
		}

		/// <summary>
		/// Each row makes one step fail. In the AUTH LOGIN row the following credential line has no
		/// rule, so it gets "500 unknown"; "MAIL=close" drops the connection.
		/// </summary>
		[Theory]
		[InlineData(null, typeof(UnableToConnectException))]
		[InlineData("GREETING=554 busy", typeof(UnableToConnectException))]
		[InlineData("HELO=500 no", typeof(UnableToConnectException))]
		[InlineData("AUTH LOGIN=334 VXNlcm5hbWU6", typeof(AuthFailedException))]
		[InlineData("MAIL=550 no", typeof(MailfromErrorException))]
		[InlineData("MAIL=close", typeof(UnableToConnectException))]
		[InlineData("RCPT=550 no", typeof(RcptErrorException))]
		[InlineData("DATA=554 no", typeof(DataErrorException))]
		[InlineData(".=554 rejected", typeof(DataErrorException))]
		[InlineData("QUIT=500 no", typeof(UnableToQuitException))]
		public void FailingStepThrowsItsException(string rule, Type expected)
		{
			// Without a rule no server listens on the port.
			using (Responder server = new Responder(SmtpWith(rule ?? "GREETING=220 test")))
			{
				// With no rule, the server still runs on its own port, but the client is sent to a
				// free port where nothing listens.
				Smtp smtp = Client(rule == null ? Responder.FreePort() : server.Port, "bob");

				Assert.Throws(expected, () => smtp.SendMail());
			}
		}

		[Fact]
		public void SilentServerTimesOut()
		{
			// The empty MAIL reply sends nothing, so the client waits until its timeout.
			using (Responder server = new Responder(SmtpWith("MAIL=")))
			{
				Smtp smtp = Client(server.Port, "");
				smtp.Config.Timeout = 1;
				Stopwatch watch = Stopwatch.StartNew();

				Assert.Throws<Exceptions.TimeoutException>(() => smtp.SendMail());
				// With Timeout set to 1, the failure must arrive after at least 0.9 and at most 3
				// seconds.
				Assert.InRange(watch.Elapsed.TotalSeconds, 0.9, 3);
			}
		}

		[Theory]
		[InlineData("+OK welcome", true)]
		[InlineData("-ERR denied", false)]
		public void Pop3BeforeSmtpChecksPassword(string passwordReply, bool accepted)
		{
			// The greeting is split by '|' into two writes 100 ms apart, so the client must read a
			// line that arrives in pieces.
			using (Responder server = new Responder("GREETING=+OK p|op", "USER=+OK", "PASS=" + passwordReply, "QUIT=+OK bye"))
			{
				POP3Auth pop3 = new POP3Auth("127.0.0.1", "bob", "secret") { Port = server.Port };

				if (accepted)
				{
					Assert.True(pop3.Auth());
				}
				else
				{
					Assert.Throws<AuthFailedException>(() => pop3.Auth());
				}
				// Both USER and PASS are recorded whether or not the password is accepted; the
				// greeting itself is never recorded.
				Assert.StartsWith("USER bob\r\nPASS secret\r\n", server.Received);
			}
		}
	}
}
