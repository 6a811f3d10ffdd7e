/*
 * Writes a small text file to the temp directory and sends it as an attachment through Smtp to the
 * host and port given as arguments. The exit code is 2 for wrong usage, 0 when SendMail returns
 * true, and 1 when it returns false or throws ApplicationException.
 */
using System;
using System.Collections;
using System.IO;

namespace ZalbeRen.Smtp.Example
{
	/// <summary>
	/// Sends one message with an attachment to the SMTP server given on the command line.
	/// </summary>
	internal class Program
	{
		private static int Main(string[] args)
		{
			if (args.Length != 2)
			{
				Console.WriteLine("Usage: ZalbeRen.Smtp.Example.exe host port");
				return 2;
			}

			string attachmentPath = Path.Combine(Path.GetTempPath(), "Werte.txt");
			File.WriteAllText(attachmentPath, "Blutzucker 07:00 Uhr: 112 mg/dl");

			SmtpConfig config = new SmtpConfig(args[0]);
			// int.Parse throws on a non-numeric port, and this happens outside the try block, so
			// that exception is not turned into an exit code.
			config.Port = int.Parse(args[1]);

			ArrayList to = new ArrayList();
			to.Add(new Email("empfaenger@example.org", "Empfänger"));
			Message message = new Message(new Email("absender@example.org", "Absender"), to, "Werte", "Grüße, die Werte sind im Anhang.");
			message.Attachments.Add(new Attachment(attachmentPath));

			Smtp smtp = new Smtp();
			smtp.Config = config;
			smtp.Message = message;
			try
			{
				bool sent = smtp.SendMail();
				Console.WriteLine(sent ? "Message sent." : "Message not sent.");
				return sent ? 0 : 1;
			}
			catch (ApplicationException e)
			{
				Console.WriteLine("Sending failed: " + e.Message);
				return 1;
			}
		}
	}
}
