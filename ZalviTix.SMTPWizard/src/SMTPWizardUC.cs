using System;
using ZalviTix.EncoderWizard;
namespace ZalviTix.SMTPWizard
{
	/// <summary>
	/// An SMTP client component that connects to a mail server and sends messages.
	/// </summary>
	[System.Drawing.ToolboxBitmap(typeof(SMTPWizardUC), "MainImage.bmp")]
	public class SMTPWizardUC : System.ComponentModel.Component
	{
		#region Delegate and Event Definitions
			///<summary>
			/// A Delegate that defines the signature of the method that should be called when sending a message to indicate the progress of the command
			///</summary>
			///<param name="DataSent">The amount of data sent so far</param>
			///<param name="DataLength">The total size of the data</param>
			///<remarks>This event is fired after about every 750 characters sent and once more when all data has been sent.</remarks>
			public delegate void OnMessageSendProgressDelegate(int DataSent, int DataLength);

			///<summary>
			/// A Delegate that defines the signature of the method that should be called when an error occurs
			///</summary>
			///<param name="ErrorDescription">A string containing the value of the error message</param>
			///<param name="ErrorNumber">An integer containing the error number</param>
			public delegate void OnErrorDelegate(string ErrorDescription, int ErrorNumber);

			///<summary>
			/// A Delegate that defines the signature of the method that should be called when an error with a particular recipient occurs.
			///</summary>
			///<param name="Recipient">A Recipient object containing information about the recipient</param>
			///<param name="ServerReason">A String that contains the server's reply indicating what the failure was</param>
			///<param name="CancelSend">Tell the component to cancel if a failure occurs or to continue.</param>
			///<remarks>This event is fired any time the server rejects a particular recipient. If CancelSend is set to false, the component disconnects and <see cref="SMTPWizardUC.SendMessage">SendMessage</see> returns FALSE; <see cref="SMTPWizardUC.Connect">Connect</see> must then be called again.</remarks>
			public delegate void OnRecipientFailureDelegate(SMTPMessageRecipient Recipient, string ServerReason, ref bool CancelSend);

			///<summary>Raised while message data is sent to the server.</summary>
			public event OnMessageSendProgressDelegate OnMessageSendProgress;

			///<summary>Raised when the server rejects a recipient, with the last error description and number.</summary>
			public event OnErrorDelegate OnError;

			///<summary>Raised when the server rejects a recipient.</summary>
			public event OnRecipientFailureDelegate OnRecipientFailure;

		#endregion

		#region Private Member Variables
			private bool	FLAG_DID_AUTHENTICATE		= false;
			private bool	AmConnected					= false;	

			private	int		lastErrorNumber				= 0;		
			private	string	lastErrorDescription		= "";		
			private string	ip							= "";		
			private	int		port						= 25;		
			private string	userName					= "";		
			private string	userPassword				= "";		
			private string	lastResponse				= "";		
			private int		socketWaitTime				= 60000;	
			private	bool	bTryESMTP					= true;	
			private bool	FLAG_DID_ESMTP				= false;

			//member-level so the properties can set them
			private bool	bUnlicensedBadge			= false;	
			private string	serialNumber				= "";		

			private string	szMachineName				= "";
			private int		lastDaysLeft				= 0;

		#endregion

			private string	EHLOReply			= "";	
        System.Net.Sockets.TcpClient pSocket = new System.Net.Sockets.TcpClient();
		public SMTPWizardUC()
		{
		}
		public SMTPWizardUC(string SerialNumber)
		{
			this.SerialNumber = SerialNumber;
		}
		///<summary>
		///Used to Connect to the mail Server.
		///</summary>
		///<returns>Returns a boolean indicating success or failure.</returns>
		///<remarks>The properties <see cref="SMTPWizardUC.Server">Server</see>, <see cref="SMTPWizardUC.Port">Port</see>, <see cref="SMTPWizardUC.UserName">UserName</see>, <see cref="SMTPWizardUC.UserPassword">UserPassword</see> must be set with the appropriate server information.<br/>If unsuccessful, you may query <see cref="SMTPWizardUC.LastErrorDescription">LastErrorDescription</see> for reason.</remarks>
		///<seealso cref="SMTPWizardUC.Server">Server Property</seealso>
		public bool Connect()
		{
			return Connect(ip, port, userName, userPassword); 
		}

		///<summary>
		///Used to Connect to the mail server.
		///</summary>
		///<param name="Server">An IP address or hostname to the SMTP Server</param>
		///<returns>Returns a boolean indicating success or failure.</returns>
		///<remarks>The property <see cref="SMTPWizardUC.Port">Port</see>, <see cref="SMTPWizardUC.UserName">UserName</see> , and <see cref="SMTPWizardUC.UserPassword">UserPassword</see> must be set.<br/>If unsuccessful, you may query <see cref="SMTPWizardUC.LastErrorDescription">LastErrorDescription</see> for reason.</remarks>
		///<seealso cref="SMTPWizardUC.Server">Server Property</seealso>
		public bool Connect(string Server)
		{
			return Connect(Server, port, userName, userPassword); 
		}
		///<summary>
		///Used to Connect to the mail Server.
		///</summary>
		///<param name="Server">An IP address or hostname to the SMTP Server</param>
		///<param name="UserName">The name of the account to authenticate with.</param>
		///<param name="Password">The password of the account specified in UserName.</param>
		///<returns>Returns a boolean indicating success or failure.</returns>
		///<remarks>The property <see cref="SMTPWizardUC.Port">Port</see> must be set.<br/>If unsuccessful, you may query <see cref="SMTPWizardUC.LastErrorDescription">LastErrorDescription</see> for reason.</remarks>
		///<seealso cref="SMTPWizardUC.Server">Server Property</seealso>
		public bool Connect(string Server, string UserName, string Password)
		{
			return Connect(Server, port, UserName, Password); 
		}

		///<summary>
		///Used to Connect to the mail Server.
		///</summary>
		///<param name="Server">An IP address or hostname to the SMTP Server</param>
		///<param name="Port">The server port to connect to.</param>
		///<param name="UserName">The name of the account to authenticate with.</param>
		///<param name="Password">The password of the account specified in UserName.</param>
		///<returns>Returns a boolean indicating success or failure.</returns>
		///<remarks>If unsuccessful, you may query <see cref="SMTPWizardUC.LastErrorDescription">LastErrorDescription</see> for reason.</remarks>
		///<seealso cref="SMTPWizardUC.Server">Server Property</seealso>
		///<exception cref="Exception">Thrown any time a processing error occurs</exception>
		public bool Connect(string Server, int Port, string UserName, string Password)
		{
			//If the flags are set then this is an attempted re-connect
			Disconnect();

			//Reset the authentication flag so a previous connect is not reused
			ClearAuthenticationFlag();

			try
			{
				//Create the socket
				pSocket = new System.Net.Sockets.TcpClient();
				//Connect the socket
				pSocket.Connect(Server,Port);
				//Second half of Connect() takes place in doAuthenticate()
				if(doAuthenticate(UserName,Password))
				{
					AmConnected = true;
					return true;
				}
				else
				{
					throw new Exception(lastErrorDescription);
				}
			}
			catch(Exception E)
			{
				//Close the socket and throw exception to caller.
                pSocket.Close();
                lastErrorDescription = E.Message;
                throw E;
			}
			finally
			{
				//Inform user of license status
				if(!bUnlicensedBadge)
				{
					new UnlicensedDNSMXDlg().ShowDialog();
				}
			}			
		}
		///<summary>
		///Disconnects from the mail server.
		///</summary>
		///<returns>A boolean indicating success or failure.</returns>
		///<remarks>Failure will occur if the component is not connected or a communication error between the server and the host occurs.</remarks>
		public bool Disconnect()
		{
			try
			{
                // GetStream throws when the socket is not connected, which skips QUIT and returns
                // false.
                pSocket.GetStream();
				//Send Quit Command
				string command		= "QUIT\r\n";
				// QUIT normally gets a 221 reply. Only a complete reply is required here, and its
				// code is not checked.
				bool bResult		= SendCommandAndReadReply(command,ref command);
				pSocket.Close();
				return	bResult;
			}
			catch(Exception)
			{
			}
			return false;
		}

		///<summary>
		///A string property that contains the description of the last error that occured during operations.
		///</summary>
		///<remarks>Check this property when any operation returns FALSE to determine cause.</remarks>
		public string LastErrorDescription
		{
			get
			{
				return	lastErrorDescription;
			}
		}

		///<summary>
		///A string property that contains the hostname or IP Address of the SMTP Server.  
		///</summary>
		///<remarks>This property is used in the Connect() method.  You may replace it after connecting to force the server to point to another mail server.</remarks>
		public string Server
		{
			get
			{
				return	ip;
			}
			set
			{
				ip	=	value;
			}
		}

		///<summary>
		///A numeric property that contains the port component is set to as.
		///</summary>
		///<remarks>This property is set to 25 by default.  You may change this property before the connect method when connecting to alternate ports.  It is not a good idea to change this value after a connection is established.</remarks>
		public int Port
		{
			get
			{
				return port;
			}
			set
			{
				port = value;
			}
		}

		///<summary>
		///A string property that contains the username used as authentication if needed.
		///</summary>
		///<remarks>This property is used in the Connect method.</remarks>
		public string UserName
		{
			get
			{
				return userName;
			}
			set
			{
				userName = value;
			}
		}

		///<summary>
		///A string property that contains the password used as authentication if needed.
		///</summary>
		///<remarks>This property is used in the Connect method.</remarks>
		public string UserPassword
		{
			get
			{
				return userPassword;
			}
			set
			{
				userPassword = value;
			}
		}
		///<summary>
		///A boolean property that sets the component to attempt a connection using the ESMTP command instead of the HELO command.
		///</summary>
		///<remarks>This property is TRUE by default and causes the component to send an ESMTP at the beginning of the connection sequence.  You must set this property to false to force the component to use HELO before the Connect method.</remarks>
		public bool UseESMTP
		{
			get
			{
				return bTryESMTP;
			}
			set
			{
				bTryESMTP = value;
			}
		}
		///<summary>
		///A boolean method that sends a NO OPeration command to the server.
		///</summary>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>This method is generally used to reset the inactivity timer of a connection to the server.  When the server is waiting for the next command, it will usually close the connection after a certain amount of inactivity time (5 minutes for Einstein PostOffice Server).  This command will reset that timer.  Many servers will rapidly close connections if mail is not being sent in a constant stream and this is a good way to keep the connection alive until the next message needs to be sent.</remarks>
		public bool SendNoOp()
		{
			return		SendCommandAndReadReply("NOOP\r\n");
		}
		///<summary>
		///A boolean method that sends a RSET command to the server.
		///</summary>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>This method is used to terminate an in-process message transmission and is generally called after an error has occured.  When an error occurs within the mail file, the server ignores all subsequent commands up to the QUIT or RSET command. The client must complete this protocol or they may not be able to send any future messages during the same session.<br />This method is automatically called internally by the component when a mail error occurs in any SendMessage method call.</remarks>
		public bool SendReset()
		{
			return		SendCommandAndReadReply("RSET\r\n");
		
		}
		///<summary>
		///A boolean method that retrieves help from the mail server.
		///</summary>
		///<param name="Argument">This parameter is used to specify an optional help argument to return a particular help message.</param>
		///<param name="Reply">This parameter is passed as a reference and upon a successful TRUE returns a string containing the entire response from the server.</param>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>This method is generally used just prior to retrieving other information from the server and to introduce communications with the server.</remarks>
		public bool GetHelp(string Argument, ref string Reply)
		{
			Reply						= "";
			if(!IsSingleLine(Argument))
			{
				return false;
			}
			string	sCommand			= String.Format("HELP {0}\r\n",Argument);
			if(SendCommandAndReadReply(sCommand,ref sCommand))
			{
				// 211 is a system status reply and 214 is a help message. Both count as success.
				if(ValidateResponse(sCommand,"211")|| ValidateResponse(sCommand,"214"))
				{
					Reply					= sCommand;
					return true;
				}
			}
			return false;
		}
		///<summary>
		///A boolean method that verifies an email address with the mail server.
		///</summary>
		///<param name="Address">The email address to verify.</param>
		///<param name="Reply">This parameter is passed as a reference and upon a successful TRUE returns a string containing the entire response from the server.</param>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>The SMTP Protocol allows a client to send a verification command to the SMTP server to determine if the recipient's mail account is valid or not.  Because of abuse, many servers do not allow this protocol to succeed and always give back an address may not be a valid address response.  This method is not great for validating purely on its return value, since even some valid emails do not pass this point.</remarks>
		public bool VerifyAddress(string Address, ref string Reply)
		{
			
			Reply						= "";
			if(!IsSingleLine(Address))
			{
				return false;
			}
			string	sCommand			= String.Format("VRFY {0}\r\n",Address);
			if(SendCommandAndReadReply(sCommand,ref sCommand))
			{
				if(ValidateResponse(sCommand,"250")|| ValidateResponse(sCommand,"251"))
				{
					Reply					= sCommand;
					return true;
				}
			}
			return false;
		}
		///<summary>
		///A boolean method that expands an email list using the email server.
		///</summary>
		///<param name="Address">The email address of the list to expand.</param>
		///<param name="Reply">This parameter is passed as a reference and upon a successful TRUE returns a string containing the entire response from the server.</param>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>If the email server supports this command, it will return a list of addresses that are on the specified mailing list.  Note that this is in no way, shape or form a guarantee that this command is supported and a FALSE return value from this command should not be treated as fact by any means.</remarks>
		public bool ExpandAddress(string Address, ref string Reply)
		{
			Reply						= "";
			if(!IsSingleLine(Address))
			{
				return false;
			}
			string	sCommand			= String.Format("EXPN {0}\r\n",Address);
			if(SendCommandAndReadReply(sCommand,ref sCommand))
			{
				if(ValidateResponse(sCommand,"250")|| ValidateResponse(sCommand,"251"))
				{
					Reply					= sCommand;
					return true;
				}
			}
			return false;
		}
		///<summary>
		///A boolean method that send a formatted message to the mail server for delivery.
		///</summary>
		///<param name="Message">An SMTPMessage object containing information to format the MIME encoded data.</param>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>This is the main method for sending an email message to one or more mail recipients. Use the <see cref="SMTPMessage">SMTPMessage</see> class to construct a formatted email. <see cref="SMTPMessageAttachmentList">Attachments</see> may also be sent with the request.</remarks>
		public bool SendMessage(SMTPMessage Message)
		{
			return	SendMessageDoWork(Message);
		}
		///<summary>
		///A boolean method that send a formatted message to the mail server for delivery.
		///</summary>
		///<param name="From">A string containing the email address of the sender.</param>
		///<param name="TO">A string containing a comma separated list of email addresses of the recipients.</param>
		///<param name="PlainText">A string containing the plain text version of the message.</param>
		///<param name="HTMLText">A string containing the HTML version of the message.</param>
		///<param name="Attachment">A string containing a comma separated list of file names to add to the email or a path specifier to a path where all files in that path are added.</param>
		///<returns>Returns TRUE upon success or FALSE upon failure.</returns>
		///<remarks>This is a simpler method of sending the message, but will block if there are many attachments and the mailing list consists of a large number of recipients.  In that case, it would be best to not incur the large amount of delay that copying all of the required attachments to this method would incur.  An alternative method would be to construct the <see cref="SMTPMessage">SMTPMessage</see> and pass it to the <see cref="SMTPWizardUC.SendMessage">SendMessage</see> method in this class.</remarks>
		public bool SendMessage(string From, string TO, string PlainText, string HTMLText, string Attachment)
		{
			SMTPMessage objMsg	=	new SMTPMessage();
			objMsg.From			= SMTPMessageRecipient.Parse(From);
			objMsg.TO			= SMTPMessageRecipients.Parse(TO);
			objMsg.PlainTextBody= PlainText;
			objMsg.HTMLBody		= HTMLText;
			objMsg.Attachments.Add(Attachment);
			return SendMessage(objMsg);
		}

		#region Private Methods
		/// <summary>
		/// Sends a command and succeeds only on a 250 reply. NOOP and RSET use this.
		/// </summary>
		private bool SendCommandAndReadReply(string Send)
		{
			string sReply				= "";
			return SendCommandAndReadReply(Send, ref sReply) && ValidateResponse(sReply,"250");
		}
		/// <summary>
		/// The server speaks first with a 220 greeting, so the first call sends an empty string and
		/// only reads. Then comes EHLO or HELO, and then AUTH when a user name is given.
		/// </summary>
		private bool doAuthenticate(string UserName, string Password)
		{
			string sReply="";
			bool bTimedOut=false;
			
			if(SendCommandAndReadReply("",   ref sReply))
			{
				if(ValidateResponse(sReply,"220"))
				{
                    //Let Folks pass in authentication params if they want to
					if(UserName.Length>0) 
                    {
                        bTryESMTP=true;
                    }
					//Now After the Server Reports OK (220 Response)
					//See What server is capable of
					if(DoHello())
					{
						
						//Determine whether ESMTP is supported and if so what 
						//Auth types are supported before authentication.
						if(bTryESMTP&&((UserName.Length)>0))
						{
							//If we get CRAM, we'll use it...Otherwise, standard login
							string upper;
							// CRAM-MD5 is tried only when "MD5" appears anywhere in the EHLO
							// reply. Otherwise, or if it fails, AUTH LOGIN is used.
							upper = EHLOReply.ToUpper();						//Is Authentication supported...
							if((upper.IndexOf("MD5")!=-1)&&DoAuthCramMD5(UserName,Password,ref bTimedOut))	//and can we login or return=true
							{
								return true;
							}
							else
							{
								// Drops any unread bytes left from a failed CRAM-MD5 exchange so
								// that AUTH LOGIN does not read a stale reply.
								FlushSocket();
								if(doStandardAuth(UserName,Password,ref bTimedOut))	//Do standard authentication
								{
									return true;
								}
								else
								{
									return false;
								}
							}
						}
						else
						{
							return true;
						}
					}
				}
			}
			return false;
		}
		/// <summary>
		/// CRAM-MD5: the 334 reply carries a base64 challenge after "334 ". The client answers with
		/// base64("user " + hex HMAC-MD5 digest of the challenge, keyed by the password), and 235
		/// means success.
		/// </summary>
		private bool DoAuthCramMD5(string UserName, string Password, ref bool TimedOut)
		{
			string	AuthString	= "AUTH CRAM-MD5\r\n";
			string	sReply		= "";
			HMACMD5	MD5Enc		= new HMACMD5(GetPostOffice4KeyValues());
			Base64	B64Enc		= new Base64(GetPostOffice4KeyValues());
			TimedOut			= false;
			
			if(SendCommand(AuthString))
			{
				if(ReadResponseExt(ref TimedOut, ref sReply))
				{
					if(ValidateResponse(sReply,"334"))
					{
						// Substring(4) below needs at least four characters, so a three-character
						// reply would still throw here. The exception is caught in Connect.
						if(sReply.Length<3){return false;}
						sReply				= sReply.Replace("\r\n","");
						AuthString			= sReply.Substring(4);		//the server's challenge
						sReply				= B64Enc.DecodeData(ref AuthString);		//decode the challenge string
						sReply				=	HMACMD5.ConvertDigestToHex(MD5Enc.ComputeDigest(ref sReply, Password));		//generate the response
						sReply				= UserName + " " + sReply;
						AuthString			= B64Enc.EncodeData(ref sReply);
						AuthString			= AuthString.Replace("\r\n","");
						AuthString			=AuthString + "\r\n";			//Add normal termination chars as required...
						if(SendCommand(AuthString))
						{
							if(ReadResponseExt(ref TimedOut,ref sReply))
							{
								if(ValidateResponse(sReply,"235"))
								{
									FLAG_DID_AUTHENTICATE=true;
									
									return true;
								}
							}
						}
					}
				}
			}
			return false;
		}
		/// <summary>
		/// AUTH LOGIN: the server sends base64 prompts, each after "334 ", and the client answers
		/// each with the base64 user name or password. Any prompt other than the exact text
		/// "Username:" or "Password:" ends with false.
		/// </summary>
		private bool doStandardAuth(string UserName ,string Password, ref bool TimedOut)
		{
			string AuthString = "AUTH LOGIN\r\n";
			if(!SendCommand(AuthString))
			{
				return false;
			}
			Base64	B64Enc	= new Base64(GetPostOffice4KeyValues());
			string	sReply	="";
			TimedOut		=false;
			
			if(ReadResponseExt(ref TimedOut, ref sReply))
			{
				if(!ValidateResponse(sReply,"334"))
				{
					return false;
				}
				if(sReply.Length<4)
				{
					return false;
				}
				string temp=sReply.Substring(4);
				if(B64Enc.DecodeData(ref temp) == "Username:")
				{
					AuthString	= String.Format("{0}\r\n",B64Enc.EncodeData(ref UserName));
					if(!SendCommand(AuthString))
					{
						return false;
					}
				}
				else
				{
					return false;
				}
			}
			else
			{
				return false;
			}

			if(ReadResponseExt(ref TimedOut, ref sReply))
			{
				if(!ValidateResponse(sReply,"334"))
				{
					return false;
				}
				if(sReply.Length<4)
				{
					return false;
				}
				string temp=sReply.Substring(4);
				if(B64Enc.DecodeData(ref temp) == "Password:")
				{
					AuthString	= String.Format("{0}\r\n",B64Enc.EncodeData(ref Password));
					if(!SendCommand(AuthString))
					{
						return false;
					}
					if(ReadResponseExt(ref TimedOut, ref sReply))
					{
						if(!ValidateResponse(sReply,"235"))
						{

							return false;
						}
		
						return true;
					}
					else
					{
						return false;
					}
				}
				else
				{
					return false;
				}
			}
			else
			{
				return false;
			}

		}
		/// <summary>
		/// The machine name is looked up once and kept for later connects. Any 250 reply to EHLO is
		/// stored in EHLOReply so that the AUTH methods can be read from it afterwards.
		/// </summary>
		private bool DoHello()
		{
			string sHELLO;
			if(szMachineName.Length == 0)
			{
				try
				{
					szMachineName = System.Environment.MachineName;
				}
				catch(Exception)
				{
					szMachineName = "SSI-SMTP-Wizard";
				}
			}
			if(bTryESMTP)
            {
				sHELLO = "EHLO " + szMachineName + "\r\n";
				FLAG_DID_ESMTP=true;
            }
			else
			{
				sHELLO  = "HELO " + szMachineName + "\r\n";
				FLAG_DID_ESMTP=false;
			}
			if(SendCommandAndReadReply(sHELLO,   ref sHELLO))
			{
				if(ValidateResponse(sHELLO,"250"))
				{
					EHLOReply = sHELLO;
					return true;
				}
				//EHLO was refused, fall back to HELO
				if(bTryESMTP)
				{
					sHELLO = "HELO " + szMachineName + "\r\n";
					FLAG_DID_ESMTP = false;
					if (SendCommandAndReadReply(sHELLO, ref sHELLO) && ValidateResponse(sHELLO, "250"))
					{
						EHLOReply = sHELLO;
						return true;
					}
				}
            }
			return false;
		}
		private bool DoMailFrom(string From)
		{
			if(!IsSingleLine(From))
			{
				return false;
			}
			string lSend								= String.Format("MAIL FROM:{0}\r\n",From);
			if(SendCommandAndReadReply(lSend, ref lSend))
			{
				if(ValidateResponse(lSend,"250"))
				{
					return true;
				}
			}
			return false;
		}
		/// <summary>
		/// The Addr and OrigRecip parameters are not read. 251 (user not local, will forward)
		/// counts as accepted, just like 250.
		/// </summary>
		private bool DoRecipientTo(string To,  string Addr, string OrigRecip)
		{
			string mySend="";
			if(!IsSingleLine(To))
			{
				return false;
			}
			mySend=  String.Format("RCPT TO:{0}\r\n",To);
			if(SendCommandAndReadReply(mySend, ref mySend))
			{
				if(ValidateResponse(mySend,"250")||ValidateResponse(mySend,"251"))
				{
					return true;
				}
			}
			return false;

		}
		/// <summary>
		/// DATA must get a 354 reply before any body text is sent. On any other reply, RSET clears
		/// the recipients that were already accepted.
		/// </summary>
		private bool DoData()
		{
			string mySend="";
			mySend	= "DATA\r\n";
			if(SendCommandAndReadReply(mySend, ref mySend))
			{
				if(ValidateResponse(mySend,"354"))
				{
					return true;
				}
			}
			SendReset();
			return false;
		}
		/// <summary>
		/// Streams the assembled message after DATA was accepted, then ends it with the dot line
		/// and expects a 250 reply.
		/// </summary>
		private bool DoMail(string body)
		{
			string sSend	= "";
			int i, cutoff = 0, sentSinceEvent=0;
			int MaxTempLen	= body.Length;
			int BytesProcessed	= 0;
			int MaxLineLen	= 1022;				//we are reading line by line instead of stream by stream
			bool bCont		= true;
			while(bCont)
			{
				if(body.Length==0)
				{
					bCont=false;
					break;
				}
				// Finds the next CRLF at or after cutoff. With MaxLineLen = 1022, each piece sent
				// is at most 1024 characters including the CRLF.
				if((i=body.IndexOf("\r\n",cutoff))!=-1)									//Data exists that we can read a line of data
				{
					// When 1024 or more characters remain, i is set to cutoff + 1022 and a fixed
					// 1024-character piece is sent, wherever the CRLF found above lies. Example:
					// cutoff 0 and a body of 3000 characters sends characters 0 to 1023, then sets
					// cutoff to 1024.
					if((MaxTempLen - cutoff) >= MaxLineLen + 2)						//We have a full chunk or more of data
					{
						i	= MaxLineLen + cutoff;										//Just get what we can (in case of long lines of XML)
					}	
					sSend	= body.Substring(cutoff,i+2-cutoff);						//Pass this line or MaxLineLen chunk
					cutoff		= i+2;													//Set a new start point 
					if(!SendCommand(sSend)){return false;}							//And send it
				}else
				{
					// No CRLF remains, so the rest of the body goes out as one piece and emptying
					// body ends the loop.
					sSend		= body.Substring(cutoff);									//Just send the data
					body		="";
					if(!SendCommand(sSend)){return false;}							//new method
				}
				BytesProcessed	+=sSend.Length;
				sentSinceEvent	+= sSend.Length;
				// A progress event fires each time more than 750 characters have been counted
				// since the last event, and the counter then restarts at zero.
				if(sentSinceEvent > 750)
				{
					sentSinceEvent=0;
					if(this.OnMessageSendProgress != null)					
					{
						this.OnMessageSendProgress(BytesProcessed, MaxTempLen);
					}
				}
			}
			// Fires once more after the loop so that listeners always see the final count. This
			// also happens for an empty body, which reports 0 of 0.
			if(this.OnMessageSendProgress != null)		//Ensure a send progress event at 100%
			{
				this.OnMessageSendProgress(BytesProcessed, MaxTempLen);
			}

			// A line holding only "." ends the DATA section. The leading CRLF makes sure the dot
			// starts its own line even if the body did not end with a line break.
			sSend="\r\n.\r\n";														//Now tell the server to close the send buffer
			if(SendCommandAndReadReply(sSend, ref sSend))
			{
				if(ValidateResponse(sSend,"250"))
				{
					// The flag is cleared around the RSET that follows each message and is then
					// set again, on success and on failure alike.
					LICENSE_MAIL_TWO=false;
					SendReset();
					LICENSE_MAIL_TWO=true;
					return true;
				}
			}
			LICENSE_MAIL_TWO=false;
			SendReset();
			LICENSE_MAIL_TWO=true;
			return false;
		}
		private bool SendMessageDoWork(SMTPMessage Message)
		{
			// The sender and each recipient address are wrapped in angle brackets, as MAIL FROM
			// and RCPT TO expect.
			string s					= String.Format("<{0}>",Message.From.EmailAddress);
			string sRecipient				= "";
			if(DoMailFrom(s))
			{
				bool blError;
				bool bAtLeastOne			= false;
				// TO, CC and BCC are each sent as RCPT TO in that order. A rejected address raises
				// OnError, then OnRecipientFailure with blError set to true. Leaving it true skips
				// the address, and setting it to false disconnects and stops the send.
				for(int i=0;i<Message.TO.Count;i++)
				{
					sRecipient					= String.Format("<{0}>",Message.TO[i].EmailAddress);
					if(!DoRecipientTo(
						sRecipient,
						"",										
						""))
					{
						if(this.OnError != null)					
						{
							this.OnError(this.lastErrorDescription, this.lastErrorNumber);
						}

						//Recipient error has occurred.
						blError = true;

						if(this.OnRecipientFailure != null)		//Send the failure event
						{
							this.OnRecipientFailure(Message.TO[i] , this.lastErrorDescription, ref blError);
						}

						if(!blError)		//User wants to cancel operation. Close the connection.
						{
							sRecipient					= "Operation cancelled due to recipient failure(s). Connection is now closed!";
							Disconnect();
							lastErrorDescription	= sRecipient;
							return false;
						}
					}else
					{
						bAtLeastOne=true;
					}
				}
						
				for(int i=0;i<Message.CC.Count;i++)
				{
					sRecipient					= String.Format("<{0}>",Message.CC[i].EmailAddress);
					if(!DoRecipientTo(
						sRecipient,
						"",	
						""))
					{
						if(this.OnError != null)					
						{
							this.OnError(this.lastErrorDescription, this.lastErrorNumber);
						}

						//Recipient error has occurred.
						blError = true;

						if(this.OnRecipientFailure != null)		//Send the failure event
						{
							this.OnRecipientFailure(Message.CC[i] , this.lastErrorDescription, ref blError);
						}

						if(!blError)		//User wants to cancel operation. Close the connection.
						{
							sRecipient					= "Operation cancelled due to recipient failure(s). Connection is now closed!";
							Disconnect();
							lastErrorDescription	= sRecipient;
							return false;
						}
						
					}else
					{
						bAtLeastOne=true;
					}
				}
						
				for(int i=0;i<Message.BCC.Count;i++)
				{
					sRecipient					= String.Format("<{0}>",Message.BCC[i].EmailAddress);
					if(!DoRecipientTo(
						sRecipient,
						"",								
						""))
					{
						if(this.OnError != null)					
						{
							this.OnError(this.lastErrorDescription, this.lastErrorNumber);
						}

						//Recipient error has occurred.
						blError = true;

						if(this.OnRecipientFailure != null)		//Send the failure event
						{
							this.OnRecipientFailure(Message.BCC[i] , this.lastErrorDescription, ref blError);
						}

						if(!blError)		//User wants to cancel operation. Close the connection.
						{
							sRecipient					= "Operation cancelled due to recipient failure(s). Connection is now closed!";
							Disconnect();
							lastErrorDescription	= sRecipient;
							return false;
						}
					}else
					{
						bAtLeastOne=true;
					}
					
				}

				//Check to see if at least one worked.
				if(!bAtLeastOne)																//need to clear this flag on a reset attempt. 
				{	
					SendReset();
					ClearAuthenticationFlag();
					lastErrorDescription = "No Recipients accepted by server! Did you authenticate?";
					return false;
				}

				if(DoData())
				{
					string ls		="";
					// The notice text is added to the caller's SMTPMessage object itself, so
					// sending the same object again adds it once more.
					if((!bUnlicensedBadge)||(lastDaysLeft==0))
					{
						if(Message.HTMLBody.Length>0)
						{
							// The HTML notice goes right after the '>' that closes the first tag
							// containing "BODY" (any letter case). It is appended at the end if no
							// '>' follows, and nothing is added when "BODY" does not appear at
							// all.
							int Position	= (Message.HTMLBody.ToUpper()).IndexOf("BODY");
							if(Position != -1)
							{
								ls		= "<BR>This Message Was Sent with an <B>Unlicensed Copy</B> of SMTP Wizard! Thank you for evaluating our software.\r\n You can reach our website at <A href='HTTP://www.ZalviTix.example'>HTTP://www.ZalviTix.example</A><BR><HR>";
								Position		= Message.HTMLBody.IndexOf(">",(Position+1));
								if(Position != -1)
								{
									Message.HTMLBody=Message.HTMLBody.Insert(Position+1,ls);
								}else
								{
									Message.HTMLBody+=ls;
								}
							}
						}
						ls		= "\r\n------------------------------------------\r\nThis Message Was Sent with an Unlicensed Copy of SMTP Wizard! Thank you for evaluating our software.\r\n You can reach our website at HTTP://www.ZalviTix.example\r\n";
						Message.PlainTextBody+=ls;
					}
					return DoMail(Message.Assemble());
				}


			}
			return false;
		}
		/// <summary>
		/// Reads a single reply line ending in CRLF. Sets TimedOut and error 10060 when no byte
		/// arrives within socketWaitTime milliseconds.
		/// </summary>
		private bool ReadResponseExt(ref bool TimedOut, ref string Data)
		{
			long StartRXTicks	= Environment.TickCount;
			long CurrentTicks;
			System.Text.StringBuilder RetData	= new System.Text.StringBuilder();
			string Accumulator		= "";
			int cnt					= 0;
			int nRead					= 0;
			TimedOut				= false;
			Data					= "";
			bool bCheckNow			= false;
			// Reads one byte at a time so that the read stops right after the first CRLF and never
			// takes bytes that belong to the next reply line. cnt is never changed, so only the
			// break statements and the returns end the loop.
			while(cnt==0)
			{
				bCheckNow = false;
				// nRead stays above zero after a byte has been read, so the next byte is read at once
				// without asking DataAvailable first.
				if((DataAvailable())||(nRead>0))										//Loop only if their is data and we still have not read it...
				{
					try
					{
						nRead	= ReadData(ref Accumulator, 1);
						if(nRead>0)
						{
							RetData.Append(Accumulator);
							// The timeout restarts with every byte received, so socketWaitTime
							// (60000 ms) limits the silence between bytes, not the total length of
							// a reply.
							StartRXTicks	=Environment.TickCount;
							if((Accumulator== "\r")||(Accumulator=="\n"))
							{	
								bCheckNow = true;
							}
						}else
						{
							if(!Connected())
							{
								lastErrorNumber=10054;
								lastErrorDescription = "Connection to server has been reset!";
								AmConnected=false;
								return false;
							}
						}
					}catch(Exception)
					{
						lastErrorNumber=10053;
						lastErrorDescription = "Error reading data from server.Connection probably reset!";
						return false;
					}
				}
				else
				{
					// Sleep(0) only gives up the rest of the time slice, so the loop keeps
					// checking for data while it waits.
					System.Threading.Thread.Sleep(0);
					if(!Connected())
					{
						lastErrorNumber=10054;
						lastErrorDescription = "Connection to server has been reset!";
						AmConnected=false;
						return false;
					}
				}
				CurrentTicks	= Environment.TickCount;
				if((CurrentTicks - StartRXTicks)>socketWaitTime)
				{
					TimedOut=true;
					lastErrorNumber=10060;
					lastErrorDescription = "Timed out Waiting for Response from server after issuing command!";
					break;
				}
				// The check only runs after a CR or LF byte, so a CRLF is found as soon as the LF
				// arrives and the builder is not scanned after every byte.
				if(bCheckNow)
				{
					if(RetData.ToString().IndexOf("\r\n")!=-1)
					{
						break;
					}
				}
			}
			Data = RetData.ToString();
			// A reply without a CRLF, for example after a timeout, returns false even when some
			// bytes were received. Data still holds those bytes.
			if( Data.IndexOf("\r\n")!=-1)
			{
				lastResponse	= Data;			//Helps to trace connection status...
				return true;
			}
			return false;
		}
		/// <summary>
		/// Commands are encoded as ASCII, so characters outside that range are sent as '?'.
		/// </summary>
		private bool SendCommand(string Command)
		{
			//Convert command from unicode to ASCII string and send it
			try
			{
                System.Net.Sockets.NetworkStream		NS		= pSocket.GetStream();
				byte[]			NetCommand	= System.Text.Encoding.ASCII.GetBytes(Command);
                NS.Write(NetCommand, 0, NetCommand.Length);
				return true;
			}
			catch(Exception)
			{
			}
			return false;
		}
		private bool Connected()
		{
			try
			{
                pSocket.GetStream();
				return true;
			}
			catch(Exception)
			{
			}
			return false;
		}
		private bool DataAvailable()
		{				
			try
			{
                System.Net.Sockets.NetworkStream NS =	pSocket.GetStream();
				return NS.DataAvailable;
			}
			catch(Exception)
			{
			}
			return false;
		}
		/// <summary>
		/// Reads up to Range bytes and decodes them as ASCII. It returns 0 when the peer has closed
		/// the stream.
		/// </summary>
		private int ReadData(ref string Data, int Range)
		{
			try
			{
                System.Net.Sockets.NetworkStream		NS			= pSocket.GetStream();
				byte[]			Response	= new byte[Range];
				int				read		= NS.Read(Response,0,Range);
				Data						= System.Text.Encoding.ASCII.GetString(Response,0,read);
				return read;
			}
			catch(Exception E)
			{
                throw E;
			}
		}
		/// <summary>
		/// Reads and throws away only the bytes already buffered. It does not wait for more data to
		/// arrive.
		/// </summary>
		private void FlushSocket()
		{
			try
			{
                System.Net.Sockets.NetworkStream NS =	pSocket.GetStream();
				while(NS.DataAvailable)
				{
					if(NS.ReadByte() == -1)
						break;
				}
			}
			catch(Exception)
			{
			}
		}
		private void ClearAuthenticationFlag()
		{
			FLAG_DID_AUTHENTICATE=false;
		}
		/// <summary>
		/// Command arguments are put straight into an SMTP command line. A CR or LF inside them
		/// would end that command early and start another one, so any such value is refused with
		/// error 10022. A null value passes this check.
		/// </summary>
		private bool IsSingleLine(string Value)
		{
			if(Value != null && Value.IndexOfAny(new char[]{'\r','\n'}) != -1)
			{
				lastErrorNumber = 10022;
				lastErrorDescription = "The command argument contains line break characters!";
				return false;
			}
			return true;
		}
		/// <summary>
		/// Sends one command and collects every line of the server's reply, single- or multi-line,
		/// into Reply. Returns false if the send fails, if a read times out (error 10060) or if the
		/// link drops (error 10013), and Reply is then left untouched.
		/// </summary>
		private bool SendCommandAndReadReply(string Send, ref string Reply)
		{
			System.Text.StringBuilder Accumulator	= new System.Text.StringBuilder();
			bool	TimedOut	= false;
			bool	cont        = true;
			string	data		= "";
			if(SendCommand(Send))
			{
				while(cont)
				{
					if(ReadResponseExt(ref TimedOut, ref data))
					{
						Accumulator.Append(data);						//Accumulate what we already have...
						// A reply line such as "250-SIZE" has a hyphen in its fourth character,
						// meaning more lines follow, while "250 OK" has a space and ends the
						// reply. Each pass appends one CRLF-terminated line until a line without
						// the hyphen arrives.
						cont                = data.Substring(3, 1) == "-";    //Move to the next line of a multi-line reply...
					}
					else
					{//There's no more data on the socket....Set the error and return false...
						if (TimedOut)
						{
							lastErrorNumber = 10060;
							lastErrorDescription = "Timed out Waiting for Response from server after issuing command!";
						}
						else
						{
							lastErrorNumber = 10013;
							lastErrorDescription = "Mail Server failed in Command. .";
						}

						return false;
					}
				}
			}
			else
			{
				return false;
			}
			Reply = Accumulator.ToString();
			return true;
		}
		/// <summary>
		/// Checks whether the reply starts with the expected code, as a text prefix. A reply
		/// shorter than three characters records error 10022.
		/// </summary>
		private bool ValidateResponse(string Data, string Compare)
		{
			try 
			{
                //Range check the response length
                if (Data.Length >= 3)
                {
                    if (Data.StartsWith(Compare))
                    {
                        return true;
                    }
                    // Data starts with three characters here, so their value is stored as the
                    // error number. If they are not digits, Parse throws and the catch returns
                    // false without changing the error fields.
                    lastErrorNumber = Int32.Parse(Data.Substring(0, 3));
                    lastErrorDescription = Data;
                    return false;
                }
                else
                {
                    lastErrorNumber = 10022;
                    lastErrorDescription = "The server reply was invalid!";
                    return false;
                }
  			} 
			catch(Exception)
			{
				return false;
			}
		}
		private static string	GetPostOffice4KeyValues()
		{
			string dude="";
			dude = SMTPMessageAttachment.C;
			return dude;
		}
		#endregion
		
		internal class UnlicensedDNSMXDlg : System.Windows.Forms.Form
		{
			private System.Windows.Forms.LinkLabel lblStoreLink;
			private System.Windows.Forms.Label label1;
			private System.Windows.Forms.PictureBox pictureBox1;
			private System.Windows.Forms.Label lblProductName;
			private System.Windows.Forms.Label lblTechSupport;
			private System.Windows.Forms.Label lblSales;
			private System.Windows.Forms.Label lblCompany;
			private System.Windows.Forms.Label lblAddressPO;
			private System.Windows.Forms.Label lblCityZip;
			private System.Windows.Forms.Label lblPhone;
			private System.Windows.Forms.Label lblFax;
			private System.Windows.Forms.Label lblOnlineStore;
			private System.Windows.Forms.LinkLabel lnkSoftEngMail;
			private System.Windows.Forms.LinkLabel lnkSalesEmail;
			private System.Windows.Forms.LinkLabel lnkLicensePage;
			private System.Windows.Forms.LinkLabel lnkSupportPage;
			private System.Windows.Forms.Button cmdClose;
			private System.Windows.Forms.LinkLabel lnlSSIHomePage;
			private System.Windows.Forms.Timer tmrShowButton;
			private System.ComponentModel.IContainer components;  

			private bool				bOKToClose=false;

			public UnlicensedDNSMXDlg()
			{
				//
				// Required for Windows Form Designer support
				//
				InitializeComponent();
			}

			/// <summary>
			/// Clean up any resources being used.
			/// </summary>
			protected override void Dispose( bool disposing )
			{
				if( disposing )
				{
					if (components != null) 
					{
						components.Dispose();
					}
				}
				base.Dispose( disposing );
			}

			#region Windows Form Designer generated code
			/// <summary>
			/// Required method for Designer support - do not modify
			/// the contents of this method with the code editor.
			/// </summary>
			private void InitializeComponent()
			{
				this.components = new System.ComponentModel.Container();
				this.lblStoreLink = new System.Windows.Forms.LinkLabel();
				this.label1 = new System.Windows.Forms.Label();
				this.pictureBox1 = new System.Windows.Forms.PictureBox();
				this.lblProductName = new System.Windows.Forms.Label();
				this.lblTechSupport = new System.Windows.Forms.Label();
				this.lblSales = new System.Windows.Forms.Label();
				this.lblCompany = new System.Windows.Forms.Label();
				this.lblAddressPO = new System.Windows.Forms.Label();
				this.lblCityZip = new System.Windows.Forms.Label();
				this.lblPhone = new System.Windows.Forms.Label();
				this.lblFax = new System.Windows.Forms.Label();
				this.lblOnlineStore = new System.Windows.Forms.Label();
				this.lnkSoftEngMail = new System.Windows.Forms.LinkLabel();
				this.lnkSalesEmail = new System.Windows.Forms.LinkLabel();
				this.lnkLicensePage = new System.Windows.Forms.LinkLabel();
				this.lnkSupportPage = new System.Windows.Forms.LinkLabel();
				this.cmdClose = new System.Windows.Forms.Button();
				this.lnlSSIHomePage = new System.Windows.Forms.LinkLabel();
				this.tmrShowButton = new System.Windows.Forms.Timer(this.components);
				this.SuspendLayout();
				// 
				// lblStoreLink
				// 
				this.lblStoreLink.AutoSize = true;
				this.lblStoreLink.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lblStoreLink.Location = new System.Drawing.Point(125, 274);
				this.lblStoreLink.Name = "lblStoreLink";
				this.lblStoreLink.Size = new System.Drawing.Size(259, 18);
				this.lblStoreLink.TabIndex = 0;
				this.lblStoreLink.TabStop = true;
				this.lblStoreLink.Text = "http://www.ZalviTix.example/Store/";
				this.lblStoreLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lblStoreLink_LinkClicked);
				// 
				// label1
				// 
				this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.label1.ForeColor = System.Drawing.Color.Red;
				this.label1.Location = new System.Drawing.Point(93, 11);
				this.label1.Name = "label1";
				this.label1.Size = new System.Drawing.Size(328, 38);
				this.label1.TabIndex = 1;
				this.label1.Text = "This program is currently being run as a trial version. This is to be used for ev" +
					"aluation only and not to be distributed without being unlocked with an authoriz" +
					"ation code.";
				// 
				// pictureBox1
				// 
				System.Drawing.Image img = null;
				System.IO.Stream st = this.GetType().Assembly.GetManifestResourceStream("ZalviTix.SMTPWizard.SSI-Corporate-Logo.jpg");
				img = System.Drawing.Image.FromStream(st);
				this.pictureBox1.Image = img;
				this.pictureBox1.Location = new System.Drawing.Point(4, 2);
				this.pictureBox1.Name = "pictureBox1";
				this.pictureBox1.Size = new System.Drawing.Size(80, 74);
				this.pictureBox1.TabIndex = 2;
				this.pictureBox1.TabStop = false;
				// 
				// lblProductName
				// 
				this.lblProductName.AutoSize = true;
				this.lblProductName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lblProductName.Location = new System.Drawing.Point(93, 59);
				this.lblProductName.Name = "lblProductName";
				this.lblProductName.Size = new System.Drawing.Size(222, 16);
				this.lblProductName.TabIndex = 3;
				this.lblProductName.Text = "You are currently using .NET SMTP Wizard";
				// 
				// lblTechSupport
				// 
				this.lblTechSupport.AutoSize = true;
				this.lblTechSupport.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lblTechSupport.Location = new System.Drawing.Point(12, 109);
				this.lblTechSupport.Name = "lblTechSupport";
				this.lblTechSupport.Size = new System.Drawing.Size(103, 16);
				this.lblTechSupport.TabIndex = 5;
				this.lblTechSupport.Text = "Technical Support:";
				// 
				// lblSales
				// 
				this.lblSales.AutoSize = true;
				this.lblSales.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lblSales.Location = new System.Drawing.Point(12, 152);
				this.lblSales.Name = "lblSales";
				this.lblSales.Size = new System.Drawing.Size(94, 16);
				this.lblSales.TabIndex = 6;
				this.lblSales.Text = "Sales/Licensing: ";
				// 
				// lblCompany
				// 
				this.lblCompany.AutoSize = true;
				this.lblCompany.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lblCompany.Location = new System.Drawing.Point(12, 194);
				this.lblCompany.Name = "lblCompany";
				this.lblCompany.Size = new System.Drawing.Size(117, 16);
				this.lblCompany.TabIndex = 7;
				this.lblCompany.Text = "Company Information";
				// 
				// lblAddressPO
				// 
				this.lblAddressPO.AutoSize = true;
				this.lblAddressPO.Location = new System.Drawing.Point(27, 212);
				this.lblAddressPO.Name = "lblAddressPO";
				this.lblAddressPO.Size = new System.Drawing.Size(78, 16);
				this.lblAddressPO.TabIndex = 8;
				this.lblAddressPO.Text = "PO Box 1000";
				// 
				// lblCityZip
				// 
				this.lblCityZip.AutoSize = true;
				this.lblCityZip.Location = new System.Drawing.Point(27, 226);
				this.lblCityZip.Name = "lblCityZip";
				this.lblCityZip.Size = new System.Drawing.Size(93, 16);
				this.lblCityZip.TabIndex = 9;
				this.lblCityZip.Text = "Springfield, ST 00000";
				// 
				// lblFax
				// 
				this.lblFax.AutoSize = true;
				this.lblFax.Location = new System.Drawing.Point(27, 254);
				this.lblFax.Name = "lblFax";
				this.lblFax.Size = new System.Drawing.Size(289, 16);
				this.lblFax.TabIndex = 11;
				this.lblFax.Text = "Fax: 555-010-0199 24 hours, Purchase Orders Accepted";
				// 
				// lblPhone
				// 
				this.lblPhone.AutoSize = true;
				this.lblPhone.Location = new System.Drawing.Point(27, 240);
				this.lblPhone.Name = "lblPhone";
				this.lblPhone.Size = new System.Drawing.Size(210, 16);
				this.lblPhone.TabIndex = 10;
				this.lblPhone.Text = "Phone: 555-010-0100  M-F 12-6 PM EST";
				// 
				// lblOnlineStore
				// 
				this.lblOnlineStore.AutoSize = true;
				this.lblOnlineStore.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lblOnlineStore.Location = new System.Drawing.Point(12, 274);
				this.lblOnlineStore.Name = "lblOnlineStore";
				this.lblOnlineStore.Size = new System.Drawing.Size(73, 16);
				this.lblOnlineStore.TabIndex = 12;
				this.lblOnlineStore.Text = "Online Store:";
				// 
				// lnkSoftEngMail
				// 
				this.lnkSoftEngMail.AutoSize = true;
				this.lnkSoftEngMail.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lnkSoftEngMail.Location = new System.Drawing.Point(125, 109);
				this.lnkSoftEngMail.Name = "lnkSoftEngMail";
				this.lnkSoftEngMail.Size = new System.Drawing.Size(172, 16);
				this.lnkSoftEngMail.TabIndex = 13;
				this.lnkSoftEngMail.TabStop = true;
				this.lnkSoftEngMail.Text = "softeng@zalvitix.example";
				this.lnkSoftEngMail.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkSoftEngMail_LinkClicked);
				// 
				// lnkSalesEmail
				// 
				this.lnkSalesEmail.AutoSize = true;
				this.lnkSalesEmail.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lnkSalesEmail.Location = new System.Drawing.Point(125, 152);
				this.lnkSalesEmail.Name = "lnkSalesEmail";
				this.lnkSalesEmail.Size = new System.Drawing.Size(239, 16);
				this.lnkSalesEmail.TabIndex = 14;
				this.lnkSalesEmail.TabStop = true;
				this.lnkSalesEmail.Text = "licensemanagement@zalvitix.example";
				this.lnkSalesEmail.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkSalesEmail_LinkClicked);
				// 
				// lnkLicensePage
				// 
				this.lnkLicensePage.AutoSize = true;
				this.lnkLicensePage.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lnkLicensePage.Location = new System.Drawing.Point(125, 172);
				this.lnkLicensePage.Name = "lnkLicensePage";
				this.lnkLicensePage.Size = new System.Drawing.Size(274, 16);
				this.lnkLicensePage.TabIndex = 15;
				this.lnkLicensePage.TabStop = true;
				this.lnkLicensePage.Text = "http://www.zalvitix.example/Products/license/";
				this.lnkLicensePage.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkLicensePage_LinkClicked);
				// 
				// lnkSupportPage
				// 
				this.lnkSupportPage.AutoSize = true;
				this.lnkSupportPage.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lnkSupportPage.Location = new System.Drawing.Point(125, 130);
				this.lnkSupportPage.Name = "lnkSupportPage";
				this.lnkSupportPage.Size = new System.Drawing.Size(228, 16);
				this.lnkSupportPage.TabIndex = 16;
				this.lnkSupportPage.TabStop = true;
				this.lnkSupportPage.Text = "http://www.zalvitix.example/Support/";
				this.lnkSupportPage.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkSupportPage_LinkClicked);
				// 
				// cmdClose
				// 
				this.cmdClose.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(64)), ((System.Byte)(64)), ((System.Byte)(64)));
				this.cmdClose.Font = new System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.cmdClose.ForeColor = System.Drawing.Color.White;
				this.cmdClose.Location = new System.Drawing.Point(296, 203);
				this.cmdClose.Name = "cmdClose";
				this.cmdClose.Size = new System.Drawing.Size(123, 34);
				this.cmdClose.TabIndex = 17;
				this.cmdClose.Text = "Close Window";
				this.cmdClose.Visible = false;
				this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
				// 
				// lnlSSIHomePage
				// 
				this.lnlSSIHomePage.AutoSize = true;
				this.lnlSSIHomePage.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
				this.lnlSSIHomePage.Location = new System.Drawing.Point(135, 75);
				this.lnlSSIHomePage.Name = "lnlSSIHomePage";
				this.lnlSSIHomePage.Size = new System.Drawing.Size(146, 16);
				this.lnlSSIHomePage.TabIndex = 18;
				this.lnlSSIHomePage.TabStop = true;
				this.lnlSSIHomePage.Text = "By Example Software, Inc.";
				this.lnlSSIHomePage.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnlSSIHomePage_LinkClicked);
				// 
				// tmrShowButton
				// 
				this.tmrShowButton.Enabled = true;
				this.tmrShowButton.Interval = 6000;
				this.tmrShowButton.Tick += new System.EventHandler(this.tmrShowButton_Tick);
				// 
				// UnlicensedDNSMXDlg
				// 
				this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
				this.BackColor = System.Drawing.Color.White;
				this.ClientSize = new System.Drawing.Size(435, 333);
				this.ControlBox = false;
				this.Controls.Add(this.lnlSSIHomePage);
				this.Controls.Add(this.lnkSupportPage);
				this.Controls.Add(this.lnkLicensePage);
				this.Controls.Add(this.lnkSalesEmail);
				this.Controls.Add(this.lnkSoftEngMail);
				this.Controls.Add(this.lblOnlineStore);
				this.Controls.Add(this.lblFax);
				this.Controls.Add(this.lblPhone);
				this.Controls.Add(this.lblCityZip);
				this.Controls.Add(this.lblAddressPO);
				this.Controls.Add(this.lblCompany);
				this.Controls.Add(this.lblSales);
				this.Controls.Add(this.lblTechSupport);
				this.Controls.Add(this.lblProductName);
				this.Controls.Add(this.lblStoreLink);
				this.Controls.Add(this.cmdClose);
				this.Controls.Add(this.pictureBox1);
				this.Controls.Add(this.label1);
				this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
				this.MaximizeBox = false;
				this.MaximumSize = new System.Drawing.Size(437, 335);
				this.MinimizeBox = false;
				this.MinimumSize = new System.Drawing.Size(437, 335);
				this.Name = "UnlicensedDNSMXDlg";
				this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
				this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
				this.Text = "WARNING: THIS IS EVALUATION VERSION - SSI";
				this.TopMost = true;
				this.Closing += new System.ComponentModel.CancelEventHandler(this.UnlicensedDNSMXDlg_Closing);
				this.Load += new System.EventHandler(this.UnlicensedBadge_Load);
				this.VisibleChanged += new System.EventHandler(this.UnlicensedDNSMXDlg_VisibleChanged);
				this.ResumeLayout(false);

			}
			#endregion

			#region Form Events
			private void lblStoreLink_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
			{
				System.Diagnostics.Process.Start("http://www.ZalviTix.example/Store/");
			}
			#endregion
			
			private void UnlicensedBadge_Load(object sender, System.EventArgs e)
			{
	
			}

			private void lnlSSIHomePage_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
			{
				System.Diagnostics.Process.Start("http://www.ZalviTix.example/default.asp?SMTPWizard");
			}

			/// <summary>
			/// The window cannot be closed until the Close button has been pressed. Hiding it is
			/// undone in VisibleChanged.
			/// </summary>
			private void UnlicensedDNSMXDlg_Closing(object sender, System.ComponentModel.CancelEventArgs e)
			{
				e.Cancel = !bOKToClose;
			}

			private void cmdClose_Click(object sender, System.EventArgs e)
			{
				bOKToClose=true;
				Close();
			}

			/// <summary>
			/// The Close button first appears on the first timer tick, 6000 ms after the dialog is
			/// created.
			/// </summary>
			private void tmrShowButton_Tick(object sender, System.EventArgs e)
			{
				cmdClose.Visible=true;
			}

			private void lnkSoftEngMail_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
			{
				System.Diagnostics.Process.Start("mailto:softeng@zalvitix.example");

			}

			private void lnkSalesEmail_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
			{
				System.Diagnostics.Process.Start("mailto:LicenseManagement@zalvitix.example");
			}

			private void lnkSupportPage_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
			{
				System.Diagnostics.Process.Start("http://www.ZalviTix.example/Support/default.asp?SMTPWizard");
			}

			private void lnkLicensePage_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
			{
				System.Diagnostics.Process.Start("http://www.ZalviTix.example/Products/License/default.asp?SMTPWizard");
			}

			private void UnlicensedDNSMXDlg_VisibleChanged(object sender, System.EventArgs e)
			{
				if(!bOKToClose)
				{
					if(!this.Visible)
					{
						Visible=true;
					}
				}	
			}
		}
		
		private		bool				LICENSE_MAIL_TWO=true;

		#region Properties
		///<summary>A string property holding the serial number of the product the user purchased. This serial number is required to run the production version of the 
		/// product. If not present, an advertisement dialog will be shown each time the user connects. You may supply this property in two methods.
		/// You can set the SerialNumber property after instantiation, or you can instantiate the class and pass the value to the class' constructor
		///</summary>
		[System.ComponentModel.Description("The serial number provided to you when you purchased the product.")]
		public string SerialNumber
		{
			get
			{
				return serialNumber;
			}
			set
			{
				serialNumber = value;			
				CheckSerialNumbersEtAl();
			}
		}

		#endregion
		#region Licensing Methods
		/// <summary>
		/// Setting SerialNumber runs this check. A non-empty value that matches neither format
		/// waits 2000 ms. lastDaysLeft is then set to a random number from 1 to 21999.
		/// </summary>
		private void CheckSerialNumbersEtAl()
		{
			string sn = serialNumber;
			bool bLockedInProduction	= false;
			int ivalue = 0;
				
			// Only 30-character values are examined. The numeric groups are read from fixed
			// positions, and a group that is not a number throws, which leaves the result false.
			if (sn.Length == 30)
			{
				try
				{
					if((sn.Substring(0,7).CompareTo("SMTPWZD") == 0) || (sn.Substring(0,7).CompareTo("SMTPWIZ") == 0))
					{
						if(sn.Substring(8,3).CompareTo("NET") == 0)			//Frequent Mod
						{
							ivalue=Int32.Parse(sn.Substring(12,4));
							if((ivalue == 301))	//Frequent Mod
							{
								ivalue=Int32.Parse(sn.Substring(16,4));
								if(ivalue % 143 == 0)								//Frequent Mod
								{
									ivalue=Int32.Parse(sn.Substring(20,4));
									if(ivalue % 91 == 0)							//Frequent Mod
									{
										ivalue=Int32.Parse(sn.Substring(24,6));
										if(ivalue % 711 == 0)					//Frequent Mod
										{
											bLockedInProduction = false;
											bLockedInProduction = bLockedInProduction ? false : true;
										}
									}
								}
							}
						}
					}
				}
				catch(Exception)
				{
					bLockedInProduction = false;
				}
			}
			if(bLockedInProduction == false)
			{
				bLockedInProduction = CheckSerialNumbersEtAlOld();
			}
			if((sn.Length>0) && (bLockedInProduction==false))
			{
                System.Threading.Thread.Sleep(2000);
			}

			bUnlicensedBadge=bLockedInProduction;
			lastDaysLeft	= new System.Random().Next(1,22000);
		}

		/// <summary>
		/// Checks a second, older serial format and returns true only if every group matches its
		/// rule.
		/// </summary>
		private bool CheckSerialNumbersEtAlOld()
		{
			
			string sn = serialNumber;
			bool bLockedInProduction	= false;
			int ivalue = 0;
				
			if (sn.Length == 30)
			{
				try
				{
					if(((sn.Substring(0,7)).CompareTo("INTSSLT") == 0) && (Int32.Parse(sn.Substring(8,4)) == 301))	//Frequent Mod
					{
						ivalue=Int32.Parse(sn.Substring(12,4));
						if(ivalue % 319 == 0)									//Frequent Mod
						{
							ivalue=Int32.Parse(sn.Substring(16,4));
							if(ivalue % 171 == 0)								//Frequent Mod
							{
								ivalue=Int32.Parse(sn.Substring(20,6));			 
								if(ivalue % 917 == 0)							//Frequent Mod
								{
									bLockedInProduction=true;
								}
							}
						}
					}
				}
				catch(Exception)
				{
					bLockedInProduction = false;
				}

			}
			return bLockedInProduction;


		}
		#endregion


	}
}
