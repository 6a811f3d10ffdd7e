using System;
using System.Collections;
using System.Collections.Specialized;

namespace ZalbeRen.Smtp
{
	/// <summary>
	/// Represents an email message
	/// </summary>
	public class Message
	{
		/// <summary>
		/// Email message priority values
		/// </summary>
		public enum MailPriority{
									///<summary>Highest prority</summary>
									Highest=1,
									///<summary>High prority</summary>
									High,
									///<summary>Normal prority</summary>
									Normal,
									///<summary>Low prority</summary>
									Low,
									///<summary>Lowest prority</summary>
									Lowest
								}

		/// <summary>
		/// Reset all class members
		/// </summary>
		public void Reset()
		{
			from=null;
			toList.Clear();
			ccList.Clear();
			bccList.Clear();
			attachments.Clear();
			this.images.Clear();
			subject=null;
			body=null;
			htmlBody=false;
			charset=new MailCharset(ZalbeRen.Smtp.Charset.iso_8859_1);
			priority=MailPriority.Normal;
			headers.Clear();
		}

		#region Public Declarations

		/// <summary>
		/// Default Email message
		/// </summary>
		public Message()
		{
		}

		/// <summary>
		/// Prepares an email message
		/// </summary>
		/// <param name="from">Message sender</param>
		/// <param name="toList">The list of recipients</param>
		/// <param name="subject">Subject</param>
		/// <param name="body">Body</param>
		public Message(Email from, ArrayList toList, string subject, string body)
		{
			this.From=from;
			this.To=toList;
			this.Subject=subject;
			this.Body=body;
		}

		/// <summary>
		/// The message sender
		/// </summary>
		public Email From
		{
			get
			{    
				return from;
			}
			set
			{
				from = value;
			}
		}
		
		/// <summary>
		/// Message subject
		/// </summary>
		public string Subject
		{
			get
			{    
				return subject;
			}
			set
			{
				subject = value;
			}
		}

		/// <summary>
		/// Message body
		/// </summary>
		public string Body
		{
			get
			{    
				return body;
			}
			set
			{
				body = value;
			}
		}

		/// <summary>
		/// Html formatted
		/// </summary>
		public bool HTMLBody
		{
			get
			{    
				return htmlBody;
			}
			set
			{
				htmlBody = value;
			}
		}
		
		/// <summary>
		/// Priority of the email message
		/// </summary>
		public MailPriority Priority
		{
			get
			{    
				return priority;
			}
			set
			{
				priority = value;
			}
		}

		/// <summary>
		/// Email charset
		/// </summary>
		public MailCharset Charset
		{
			get
			{
				return charset;
			}
			set
			{
				charset = value;
			}
		}

		/// <summary>
		/// Recipients list
		/// </summary>
		public ArrayList To
		{
			get
			{    
				return toList;
			}
			set
			{
				toList = value;
			}
		}
        
		/// <summary>
		/// Carbon copy recipients list
		/// </summary>
		public ArrayList CC
		{
			get
			{    
				return ccList;
			}
			set
			{
				ccList = value;
			}
		}

		/// <summary>
		/// Blind carbon copy recipients list
		/// </summary>
		public ArrayList BCC
		{
			get
			{    
				return bccList;
			}
			set
			{
				bccList = value;
			}
		}
			
		/// <summary>
		/// Files to be attached to the email
		/// </summary>
		public ArrayList Attachments
		{
			get
			{
				return attachments;
			}
			set
			{
				attachments = value;
				RemoveAttachmentDuplicates();
			}
		}

		/// <summary>
		/// Images to be inserted in the html body
		/// </summary>
		public ArrayList Images
		{
			get
			{
				return images;
			}
			set
			{
				images = value;
				RemoveImageDuplicates();
			}
		}

		/// <summary>
		/// A list(Name/Value) of additional headers to be inserted in the email
		/// </summary>
		public NameValueCollection Headers
		{
			get
			{
				return headers;
			}
			set
			{
				headers = value;
			}
		}

		/// <summary>
		/// Adds additional headers to the email
		/// </summary>
		/// <param name="name">Header name</param>
		/// <param name="value">Header value</param>
		public void AddHeader(string name, string value)
		{
			if(name!=null && value!=null)
				headers.Add(name, value);
		}
		
		#endregion
		
		#region Non_Public Attributes
		
		private Email from;
		private string subject;
		private string body;
		private ArrayList toList=new ArrayList();
		private ArrayList ccList=new ArrayList();
		private ArrayList bccList=new ArrayList();
		private ArrayList attachments=new ArrayList();
		private ArrayList images=new ArrayList();
		private bool htmlBody=false;
		private MailCharset charset=new MailCharset(ZalbeRen.Smtp.Charset.iso_8859_1);
		private MailPriority priority=MailPriority.Normal;
		private NameValueCollection headers=new NameValueCollection();

		#endregion

		#region Private Methods
		
		/// <summary>
		/// Removes duplicates from the images list
		/// </summary>
		private void RemoveImageDuplicates()
		{
			bool duplicateFound=false;
			int imgcounter=images.Count;
			for(int imgi=0; imgi<imgcounter;imgi++)
			{
				if(imgi<=(images.Count-1))
				{
					int imgy=images.Count-1;
					while(imgy>0)
					{
						Image img1=(Image)images[imgi];
						Image img2=(Image)images[imgy];
						if(img1.FilePath==img2.FilePath)
							break;
						imgy=imgy-1;
					}
					if(imgy>imgi)
					{
						images.RemoveAt(images.LastIndexOf(images[imgi]));
						duplicateFound=true;
					}
				}
			}
			if(duplicateFound)
				this.RemoveImageDuplicates();
		}

		/// <summary>
		/// Removes duplicates from the attachments list
		/// </summary>
		private void RemoveAttachmentDuplicates()
		{
			bool duplicateFound=false;
			
			int attchcounter=attachments.Count;
			for(int atti=0; atti<attchcounter;atti++)
			{
				if(atti<=(attachments.Count-1))
				{
					int atty=attachments.Count-1;
					while(atty>0)
					{
						Attachment atch1=(Attachment)attachments[atti];
						Attachment atch2=(Attachment)attachments[atty];
						if(atch1.FilePath==atch2.FilePath)
							break;
						atty=atty-1;
					}
					if(atty>atti)
					{
						attachments.RemoveAt(attachments.LastIndexOf(attachments[atti]));
						duplicateFound=true;
					}
				}
			}
			if(duplicateFound)
				this.RemoveAttachmentDuplicates();
		}

		#endregion
	}
}
