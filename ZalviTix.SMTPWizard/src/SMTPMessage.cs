using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using ZalviTix.EncoderWizard;

namespace ZalviTix.SMTPWizard
{
	/// <summary>
	/// An e-mail message for SMTPWizardUC.SendMessage. Assemble builds the MIME text that is sent:
	/// the bodies in quoted-printable, each attachment in base64, both from EncoderWizard.
	/// </summary>
	public class SMTPMessage
	{
		public SMTPMessageRecipient From { get; set; }
		public SMTPMessageRecipients TO { get; set; } = new SMTPMessageRecipients();
		public SMTPMessageRecipients CC { get; set; } = new SMTPMessageRecipients();
		/// <summary>Receives the message, but is named in no header.</summary>
		public SMTPMessageRecipients BCC { get; set; } = new SMTPMessageRecipients();
		public string Subject { get; set; } = "";
		public string PlainTextBody { get; set; } = "";
		public string HTMLBody { get; set; } = "";
		public SMTPMessagePriority Priority { get; set; } = SMTPMessagePriority.Normal;
		/// <summary>Asks the recipients' mail programs for a read receipt to the sender.</summary>
		public bool ReturnReceiptRequested { get; set; }
		public SMTPMessageAttachmentList Attachments { get; } = new SMTPMessageAttachmentList();

		public string Assemble()
		{
			string sMixed = "----=_SMTPWizard_" + Guid.NewGuid().ToString("N");
			string sAlternative = "----=_SMTPWizard_" + Guid.NewGuid().ToString("N");
			StringBuilder sb = new StringBuilder();
			sb.Append("Date: " + DateTime.UtcNow.ToString("r") + "\r\n");
			sb.Append("From: " + From + "\r\n");
			if(TO.Count > 0)
				sb.Append("To: " + TO + "\r\n");
			if(CC.Count > 0)
				sb.Append("Cc: " + CC + "\r\n");
			sb.Append("Subject: " + Subject + "\r\n");
			sb.Append("X-Priority: " + (Priority == SMTPMessagePriority.High ? "1 (Highest)" : Priority == SMTPMessagePriority.Low ? "5 (Lowest)" : "3 (Normal)") + "\r\n");
			sb.Append("Importance: " + Priority + "\r\n");
			if(ReturnReceiptRequested)
				sb.Append("Disposition-Notification-To: " + From + "\r\n");
			sb.Append("MIME-Version: 1.0\r\nContent-Type: multipart/mixed; boundary=\"" + sMixed + "\"\r\n\r\n");

			sb.Append("--" + sMixed + "\r\nContent-Type: multipart/alternative; boundary=\"" + sAlternative + "\"\r\n\r\n");
			QuotedPrintable oQP = new QuotedPrintable(SMTPMessageAttachment.C);
			foreach(string sType in new string[] { "plain", "html" })
			{
				string sBody = sType == "plain" ? PlainTextBody : HTMLBody;
				if(sType == "html" && sBody.Length == 0)
					continue;
				sb.Append("--" + sAlternative + "\r\nContent-Type: text/" + sType + "; charset=\"iso-8859-1\"\r\n"
					+ "Content-Transfer-Encoding: quoted-printable\r\n\r\n" + oQP.EncodeData(ref sBody) + "\r\n");
			}
			sb.Append("--" + sAlternative + "--\r\n");

			if(Attachments.Count > 0)
			{
				Base64 oB64 = new Base64(SMTPMessageAttachment.C);
				foreach(SMTPMessageAttachment oAttachment in Attachments)
				{
					// The file is read now, at sending. Its name is cut at '\' or '/', so Windows paths work too.
					byte[] baData = File.ReadAllBytes(oAttachment.FileName);
					string sName = oAttachment.FileName.Substring(oAttachment.FileName.LastIndexOfAny(new char[] { '\\', '/' }) + 1);
					sb.Append("--" + sMixed + "\r\nContent-Type: application/octet-stream; name=\"" + sName + "\"\r\n"
						+ "Content-Transfer-Encoding: base64\r\nContent-Disposition: attachment; filename=\"" + sName + "\"\r\n\r\n"
						+ Encoding.ASCII.GetString(oB64.EncodeData(ref baData)) + "\r\n");
				}
			}
			sb.Append("--" + sMixed + "--\r\n");
			// DATA ends at a line holding only '.', so each line that starts with '.' gets one more.
			return sb.ToString().Replace("\r\n.", "\r\n..");
		}
	}

	/// <summary>
	/// One address of a message, with the name shown beside it.
	/// </summary>
	public class SMTPMessageRecipient
	{
		public string Name { get; set; } = "";
		public string EmailAddress { get; set; } = "";

		/// <summary>
		/// Reads "Name &lt;address&gt;", "&lt;address&gt;" or a bare address.
		/// </summary>
		public static SMTPMessageRecipient Parse(string Address)
		{
			SMTPMessageRecipient oRecipient = new SMTPMessageRecipient();
			string s = Address.Trim();
			int nOpen = s.LastIndexOf('<'), nClose = s.LastIndexOf('>');
			if(nOpen != -1 && nClose > nOpen)
			{
				oRecipient.Name = s.Substring(0, nOpen).Trim().Trim('"');
				oRecipient.EmailAddress = s.Substring(nOpen + 1, nClose - nOpen - 1).Trim();
			}
			else
				oRecipient.EmailAddress = s;
			return oRecipient;
		}

		public override string ToString()
		{
			return (Name.Length > 0 ? "\"" + Name + "\" " : "") + "<" + EmailAddress + ">";
		}
	}

	public class SMTPMessageRecipients : List<SMTPMessageRecipient>
	{
		/// <summary>
		/// Reads a list of addresses separated by commas or semicolons.
		/// </summary>
		public static SMTPMessageRecipients Parse(string Addresses)
		{
			SMTPMessageRecipients oList = new SMTPMessageRecipients();
			foreach(string s in Addresses.Split(',', ';'))
				if(s.Trim().Length > 0)
					oList.Add(SMTPMessageRecipient.Parse(s));
			return oList;
		}

		public override string ToString()
		{
			return String.Join(", ", this);
		}
	}

	/// <summary>
	/// A file on disk to send with a message.
	/// </summary>
	public class SMTPMessageAttachment
	{
		/// <summary>
		/// The unlock code handed to EncoderWizard. None is had: it stays empty, so EncoderWizard's
		/// notice shows.
		/// </summary>
		internal static readonly string C = "";

		public string FileName { get; set; }
	}

	public class SMTPMessageAttachmentList : List<SMTPMessageAttachment>
	{
		/// <summary>
		/// Adds a file, each file of a comma separated list, or every file of a folder. An empty
		/// name adds nothing.
		/// </summary>
		public void Add(string Path)
		{
			foreach(string s in Path.Split(','))
			{
				string sName = s.Trim();
				foreach(string sFile in Directory.Exists(sName) ? Directory.GetFiles(sName) : new string[] { sName })
					if(sFile.Length > 0)
						Add(new SMTPMessageAttachment { FileName = sFile });
			}
		}
	}
}
