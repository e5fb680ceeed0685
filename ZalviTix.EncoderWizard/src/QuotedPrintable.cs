namespace ZalviTix.EncoderWizard
{
	using System;
	using System.IO;
	using System.Security.Cryptography;
	using System.Windows.Forms;

	/// <summary>
	///	This class provides the Quoted-Printable encode and decode services
	///	which comply with RFC 1521.
	/// </summary>
	public sealed class QuotedPrintable
	{
		private const byte NOT_HEX = 0xCA;
		private const byte ANSI_A = 0x41;
		/// <summary>
		/// This is the line length limit that forces a soft break in EncodeData. The '=' of the
		/// break is added after the copied bytes.
		/// </summary>
		private const int MAX_LINE_SIZE = 76;

		public QuotedPrintable() : this("")
		{
		}


		/// <summary>
		/// An invalid unlock code only shows the notice. The constructor still completes and keeps
		/// no state, so every method behaves the same either way.
		/// </summary>
		public QuotedPrintable(string sUnlockCode)
		{
			if(! LicenseValidator.IsValidKey(sUnlockCode))
			{
				LicenseValidator.ShowUnlicensedNotice();
			}
		}


		#region codec routines


		/// <summary>
		///	Converts a byte array into quoted-printable array data.
		/// </summary>
		/// <param name="baInputData">The array to encode as a Quoted-Printable byte array.</param>
		/// <returns>The Quoted-Printable encoded bytes built from the input data.</returns>
		public byte[] EncodeData(ref byte[] baInputData)
		{
			// Convert every byte that is not printable into an '='
			// followed by two hex digits.
			// From RFC 1521:
			//		Note that many implementations may elect to encode the local 
			//		representation of various sequences, e.g., by converting 
			//		HT followed by CR and LF into =09=0D=0A.
			byte[] baTempData = null;

			byte[] baOutputData = null;

			int TempDataLength	= baInputData.Length;

			// In the worst case every byte is escaped to three bytes, so three times the input
			// length always fits the first pass.
			baTempData	=	new byte[TempDataLength*3];

			// we need to keep track of the position from our last control character
			// cause lines must end with an '=' if they extend past 76 characters.
			int CopyOutIndex = 0;

			byte t;
			int i;

			for(i=0; i < TempDataLength; i++)
			{
				t = baInputData[i];

				// Bytes 33 to 60 and 62 to 126 pass through literally, as do CR, LF, tab and
				// space. Everything else, including '=' (61), is escaped as '=' plus two uppercase
				// hex digits. For example, 0xE9 becomes "=E9" and '=' becomes "=3D".
				if( (t>=33 && t<=60) ||
					(t>=62 && t<=126) ||
					(t==13 || t==10 || t==9 || t==32))
				{
					baTempData[CopyOutIndex] = t;
					CopyOutIndex++;
				}
				else
				{
					baTempData[CopyOutIndex]=0x3D;
					CopyOutIndex++;

					// High nibble first. For 0xE9, (0xE9 & 0xF0) / 16 = 14, which becomes 'E', and
					// the low nibble 9 becomes '9'.
					baTempData[CopyOutIndex] = this.MajorBase4(  (byte)( (t&0xF0)/16)  );
					CopyOutIndex++;

					baTempData[CopyOutIndex] = this.MajorBase4(  (byte)(t&0x0F)  );
					CopyOutIndex++;
				}

				if((i%1024)==0)
				{
					this.m_MessagePainter(i,TempDataLength,true);
				}

					
			}

			// we know how big our intermediate byte[] buffer is.
			baOutputData = new byte[CopyOutIndex];

			System.Array.Copy(baTempData,0,baOutputData,0,CopyOutIndex);
			baTempData = null;

			// remember where we started to copy back to
			int SourceCopyIndex	= 0;
			int SourceCopyStop = baOutputData.Length;

			// keep track of where we stop copying back from.
			int CopyInIndex = 0;
			int CopyInMark = 0;

			// the size of a Quoted-Printable line (including the '=', and '\r\n'). A short line
			// ending before a long word is followed by a full one, so there are at most two soft
			// breaks for every 72 bytes.
			baTempData = new byte[((baOutputData.Length/72)*6)+baOutputData.Length+100];

			for(i=0;i<SourceCopyStop;i++)
			{
				byte b1 = baOutputData[i];

				// break the line if we find a new line character.  
				// that doesn't need it. Or break the line when we find
				// the end of the data and also don't need to extend the
				// line.
				if( b1 == '\x0A' || (i == SourceCopyStop-1 && i-SourceCopyIndex < QuotedPrintable.MAX_LINE_SIZE))
				{
					// At a line feed or at a last byte that fits the line, the pending segment from
					// SourceCopyIndex through i is copied unchanged with no soft break. Hard line
					// breaks already in the data therefore end a line and restart the count.
					CopyInIndex = SourceCopyIndex;
					for(; CopyInIndex < i+1; CopyInIndex++)
					{
						baTempData[CopyInMark] = baOutputData[CopyInIndex];
						CopyInMark++;
					}

					// set the new beginning of the copy index.
					SourceCopyIndex = i + 1;
				}
				else
				{
					// we must have found a standard character to copy back.
					// check our max line size and break it as necessary.
					if( i-SourceCopyIndex > QuotedPrintable.MAX_LINE_SIZE-1)
					{
						// recall if we get caught in the middle of the encoding
						// and we don't want that.  So backup one character at a time
						// until we hit the aligment point.                        
						bool b = true;
						// A line holds at most 75 bytes and the '=' of the break, so the walk
						// starts two bytes back, at the 75th byte.
						i -= 2;
						b1 = baOutputData[i];
						// Walk back from that byte until it is whitespace, or until the byte two
						// before it is '='. In the second case i sits on the last hex digit of an
						// escape, so the three bytes of "=XX" stay on one line.
						while(b)
						{
							// we do not want the new line break in the middle of an 8-bit character.
							// so make sure we break the line at a white space or an '='.
							b = !Char.IsWhiteSpace((char)b1) && (i < 2 || baOutputData[i-2] != 0x3D);

							// back up a step if we got hit in the middle
							if(b)
							{
								i--;
								b1= baOutputData[i];
							}

							// check that we can't go back any further
							if(i==SourceCopyIndex)
							{
								// just reset the character count and go on
								i = SourceCopyIndex + QuotedPrintable.MAX_LINE_SIZE-2;
								// No break point was found back to the line start, so the cut is
								// forced after 75 bytes, or just before an escape it would split.
								while(baOutputData[i] == 0x3D || baOutputData[i-1] == 0x3D)
									i--;
								break;	
							}
						}

	
						// Copy SourceCopyIndex through i inclusive, then append '=' CR LF as a
						// soft line break. The next line starts at i + 1, which the loop's
						// increment reaches next.
						CopyInIndex = SourceCopyIndex;
						for(; CopyInIndex < i+1; CopyInIndex++)
						{
							baTempData[CopyInMark]	= baOutputData[CopyInIndex];
							CopyInMark++;
						}

						// copy the weird '=' at the end of the line
						baTempData[CopyInMark] = 0x3D;
						CopyInMark++;

						// copy the carriage return
						baTempData[CopyInMark] = 0x0D;
						CopyInMark++;

						// cope the line feed
						baTempData[CopyInMark] = 0x0A;
						CopyInMark++;

						// set the beginning of the copy index.
						SourceCopyIndex = i + 1;

					}
				}			
							
			}

			// make the last real data array.
			baOutputData = new byte[CopyInMark];

			// The second buffer was sized with slack, so the result is trimmed to exactly the
			// bytes written.
			System.Array.Copy(baTempData,0,baOutputData,0,CopyInMark);

			// done
			this.m_MessagePainter(i,TempDataLength,true);
			
			return baOutputData;

			
		}


		/// <summary>
		///	Converts an input String into quoted-printable encoding.
		/// </summary>
		/// <param name="sInputData">The String to encode as a quoted-printable String.</param>
		/// <returns>The Quoted-Printable String built from the input String.</returns>
		public string EncodeData(ref string sInputData)
		{
			// We walk through the String and change it into an array of
			// bytes.
			byte[] baInputData = new byte[sInputData.Length];

			for(int i=0;i<sInputData.Length;i++)
			{
				// Each char is cut to its low 8 bits, so characters above U+00FF lose their high
				// byte. For example, U+0141 becomes 0x41.
				baInputData[i] = (byte)(sInputData[i] & 0xFF);
			}

			//Then we convert the bytes.
			baInputData = this.EncodeData(ref baInputData);

			// Then we package it back up to a String.
			char[] caOutputData = new char[baInputData.Length];

			// Array.Copy widens each byte to a char in the range 0 to 255, giving one char per
			// encoded byte.
			System.Array.Copy(baInputData, 0,caOutputData,0,caOutputData.Length);

			return (new string(caOutputData));
		}
		
		/// <summary>
		///	Converts an input file into quoted-printable encoding and
		///	returns the resulting data.
		/// </summary>
		/// <param name="caOutputData">The Quoted-Printable encoded byte array built from the file.</param>
		/// <param name="sFilename">The file to encode.</param>
		public bool EncodeDataFromFile(ref byte[] caOutputData, string sFilename)
		{
			// An empty file name returns false before any file access. A null file name throws
			// here.
			if(sFilename.Length == 0)
			{
				return false;
			}

			byte[] baInputData;

			try
			{
				using(FileStream fs = File.OpenRead( sFilename ))
				{
					baInputData = new byte[fs.Length];
					fs.Read(baInputData, 0, baInputData.Length);
				}
			}
			catch(IOException fe)
			{
				throw fe; // just throw it up the stack
			}

			caOutputData = this.EncodeData(ref baInputData);

			return true;
		}


		/// <summary>
		///	Converts an input file into quoted-printable encoding and
		///	returns the resulting String.
		/// </summary>
		/// <param name="sOutputData">The Quoted-Printable encoded String built from the file.</param>
		/// <param name="sFilename">The file to encode.</param>
		public bool EncodeDataFromFile(ref string sOutputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}

			// Then we package it back up to a String.
			byte[] baOutputData = null;
			

			// The encoded bytes are widened one per char, the same way as in EncodeData(ref
			// string).
			if(this.EncodeDataFromFile(ref baOutputData,sFilename))
			{

				char[] caOutputData = new char[baOutputData.Length];

				System.Array.Copy(baOutputData, 0,caOutputData,0,baOutputData.Length);

				sOutputData = new string(caOutputData);

				return true;

			}
			else
			{
				return false;
			}
			
		}

		/// <summary>
		///	Converts an input byte array into quoted-printable encoding and then
		///	writes the resulting file.
		/// </summary>
		/// <param name="caInputData">The data to encode into quoted-printable.</param>
		/// <param name="sFilename">The file to write the encoded file to.</param>
		public bool EncodeDataToFile(ref byte[] caInputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}


			byte[] baOutputData = this.EncodeData(ref caInputData);


			// writing the file
			try
			{
				using(FileStream fs = File.Create( sFilename ))
					fs.Write(baOutputData, 0, baOutputData.Length);
			}
			catch(IOException fe)
			{
				throw fe; // just throw it up the stack
			}


			return true;
		}

		/// <summary>
		///	Converts an input String into quoted-printable encoding and then
		///	writes the resulting file.
		/// </summary>
		/// <param name="sInputData">The data to encode into quoted-printable.</param>
		/// <param name="sFilename">The file to write the encoded file to.</param>
		public bool EncodeDataToFile(ref string sInputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}

			// This uses the same 8-bit truncation as EncodeData(ref string) before writing.
			byte[] baInputData = new byte[sInputData.Length];

			for(int i=0;i<sInputData.Length;i++)
			{
				baInputData[i] = (byte)(sInputData[i] & 0xFF);
			}

			return this.EncodeDataToFile(ref baInputData,sFilename);
		}
		



		/// <summary>
		///	Converts quoted-printable array data back into a byte array.
		/// </summary>
		/// <param name="baInputData">The array to decode as a Quoted-Printable byte array.</param>
		/// <returns>The decoded byte array.</returns>
		public byte[] DecodeData(ref byte[] baInputData)
		{
			// boy this is a hack
			// to make a long story short, quoted printable is a slightly
			// annoying format because in some places it gives you an extra
			// marker like \x00 to tell you when it is done and in other places
			// like \\r\\n it doesn't.
			// to make matters worse, between here and email servers you 
			// can never be sure if the characters have been clobbered
			// or moved around - and I think it is because most implementations
			// see the \0x0 and think it is the end of a stream and stop.
			// Plus, I never know if there really is anything after the \\0x0
			// so I have to pad it on the back end - and if there isn't a \\0x0
			// I have to manage that.
			int i=0;
			int CopyOutMark=0;
				
			// Decoding never grows the data, because each three-byte escape yields one byte. A
			// buffer the size of the input is therefore always large enough.
			byte[] baOutputData = new byte[baInputData.Length];
			byte[] baTempData	= baOutputData;

			int TempDataLength = baInputData.Length;

			byte[] baHexData = new byte[3];					

			int j=0;

			while(i < TempDataLength)
			{
				// The test checks for a remainder below 5, not equal to 0, because i can jump by
				// three over an escape and might otherwise step past a multiple of 1024.
				if( (i%1024) < 5 )
				{
					this.m_MessagePainter(i,TempDataLength,false);
				}

				if(baInputData[i]==0x3D)
				{

					// If fewer than three bytes remain from the '=' onward, decoding stops and
					// returns what was decoded so far. Input ending in "=A" ends this way.
					for(j=0;j<3;j++)
					{
						if( (baInputData.Length-1) < (i+j) )
						{
							System.Array.Resize(ref baTempData, CopyOutMark);
							return baTempData;
						}
					}

					baHexData = new byte[3];

					// Move past the '=' to the first of the two bytes that follow it.
					i++;
					bool IsHex = true;

					for(j=0;j<2;j++)
					{
						// An entry equal to NOT_HEX means the byte is not accepted as a hex digit.
						if( Base16[baInputData[i+j]]==NOT_HEX )
						{
							// An '=' followed by CR LF, or by a bare LF, is a soft line break.
							// The break is skipped and nothing is written. Any other non-hex
							// byte after '=' ends decoding, and the bytes decoded so far are
							// returned.
							IsHex = false;

							// here we check for a CRLF combo, which is the strange line
							// break character combo we get in from email, or a lone LF.
							if(j==0 && (baInputData[i]==10 || (baInputData[i]==13 && baInputData[i+1]==10)))
							{
								// Yes, we do need to increment.  We are
								// finished with this 3 byte combo.
								i += (baInputData[i]==13) ? 2 : 1;
								// and now we can break out to the next
								// character.
								break;
							}
							
							// as long as we aren't followed by two hex characters
							// just don't decode.  I don't think this is accurate as
							// far as the quoted-printable specification goes, but
							// its odd the first time it doesn't follow the RFC for
							// me.  Some characters get messed up in the encoding
							System.Array.Resize(ref baTempData, CopyOutMark);
							return baTempData;
						}

						baHexData[j] = baInputData[i+j];

					}

					// increment the loop
					if(IsHex)
					{
						i+=2;
					}

					// decode the characters into bytes.
					if(IsHex)
					{
						// Join the two nibbles. For "=3D", 3 << 4 | 13 = 0x3D.
						int n1 = Base16[ baHexData[0] ];
						n1 = n1<<4;
						n1 |= Base16[ baHexData[1] ];

						baTempData[CopyOutMark] = (byte)n1;

						CopyOutMark++;
					}
				}
				else if(baInputData[i]==0x00)
				{
					// this extraneous character at the end of the quoted
					// printable can be annoying
					i++;
				}
				else
				{
					// copy the characters straight back.
					baTempData[CopyOutMark] = baInputData[i];
                    i++;
					CopyOutMark++;
				}

			}

			this.m_MessagePainter(i,TempDataLength,false);

			// return the formatted data
			System.Array.Resize(ref baTempData, CopyOutMark);
			return baTempData;

		}


		/// <summary>
		///	Converts a quoted-printable input string back into plain text.
		/// </summary>
		/// <param name="sInputData">The array to decode as a Quoted-Printable string.</param>
		/// <returns>The decoded string.</returns>
		public string DecodeData(ref string sInputData)
		{
			// We walk through the String and change it into an array of
			// bytes.
			byte[] baInputData = new byte[sInputData.Length];

			for(int i=0;i<sInputData.Length;i++)
			{
				baInputData[i] = (byte)(sInputData[i] & 0xFF);
			}

			baInputData = this.DecodeData(ref baInputData);

			// Then we package it back up to a String.
			char[] caOutputData = new char[baInputData.Length];

			System.Array.Copy(baInputData, 0,caOutputData,0,caOutputData.Length);

			return (new string(caOutputData));
		}

		/// <summary>
		///	Converts an input file from quoted printable and
		///	returns the resulting data.
		/// </summary>
		/// <param name="caOutputData">The decoded data.</param>
		/// <param name="sFilename">The file to decode.</param>
		public bool DecodeDataFromFile(ref byte[] caOutputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}

			byte[] baInputData;

			try
			{
				using(FileStream fs = File.OpenRead( sFilename ))
				{
					baInputData = new byte[fs.Length];
					fs.Read(baInputData, 0, baInputData.Length);
				}
			}
			catch(IOException fe)
			{
				throw fe; // just throw it up the stack
			}

            caOutputData = this.DecodeData(ref baInputData);

			return true;
		}


		/// <summary>
		///	Converts an input file from quoted printable and
		///	returns the resulting String.
		/// </summary>
		/// <param name="sOutputData">The string to receive the decoded filedata.</param>
		/// <param name="sFilename">The file to decode.</param>
		public bool DecodeDataFromFile(ref string sOutputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}

			// Then we package it back up to a String.
			byte[] baOutputData = null;
			
			if(this.DecodeDataFromFile(ref baOutputData,sFilename))
			{

				char[] caOutputData = new char[baOutputData.Length];

				System.Array.Copy(baOutputData, 0,caOutputData,0,baOutputData.Length);

				sOutputData = new string(caOutputData);

				return true;

			}
			else
			{
				return false;
			}
			
		}

		/// <summary>
		///	Decodes quoted-printable data and writes the result to a file.
		/// </summary>
		/// <param name="caInputData">The data to decode encoded in quoted-printable.</param>
		/// <param name="sFilename">The file to decode the data array to.</param>
		public bool DecodeDataToFile(ref byte[] caInputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}

			byte[] baOutputData = this.DecodeData(ref caInputData);

			try
			{
				using(FileStream fs = File.Create( sFilename ))
					fs.Write(baOutputData, 0, baOutputData.Length);
			}
			catch(IOException fe)
			{
				throw fe; // just throw it up the stack
			}


			return true;
		}


		/// <summary>
		///	Decodes a quoted-printable string and writes the result to a file.
		/// </summary>
		/// <param name="sInputData">The data to decode encoded in quoted-printable.</param>
		/// <param name="sFilename">The file to decode the data to.</param>
		public bool DecodeDataToFile(ref string sInputData, string sFilename)
		{
			if(sFilename.Length == 0)
			{
				return false;
			}

			byte[] baInputData = new byte[sInputData.Length];

			for(int i=0;i<sInputData.Length;i++)
			{
				baInputData[i] = (byte)(sInputData[i] & 0xFF);
			}

			return this.DecodeDataToFile(ref baInputData,sFilename);
		}



		#endregion
		/// <summary>
		///	Converts a 4 bit value into the corresponding ANSI hex digit.
		/// </summary>
		/// <param name="bInput">The value to convert.</param>
		/// <returns>The resulting CHAR.</returns>
		private byte MajorBase4(byte bInput)
		{	
			// Values 0 to 15 map to '0' to '9' and 'A' to 'F'. For example, 11 gives 0x41 - 10 +
			// 11 = 0x42, which is 'B'.
			if(bInput<10)
			{
				return (byte)(0x30 + bInput); // ANSI '0'
			}
			else
			{
				return (byte)( (ANSI_A - 10) + bInput); // ANSI 'A'
			}
		}


		/// <summary>
		///	Prints the percentage of encoding or decoding has been completed.
		/// </summary>
		/// <param name="Current">The current position in the input.</param>
		/// <param name="Total">The total length of the input.</param>
		/// <param name="IsEncoding">Whether the task is encoding or decoding.</param>
		private void m_MessagePainter(int Current, int Total, bool IsEncoding)
		{
		}



		#region DATA
		
		private byte[] Base16 = new byte[] 
			{ 
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0x00, 0x01, 0x02, 0x03,
				0x04, 0x05, 0x06, 0x07,
				0x08, 0x09, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0x0A, 0x0B, 0x0C,
				0x0D, 0x0E, 0x0F, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0x0A, 0x0B, 0x0C,
				0x0D, 0x0E, 0x0F, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA,
				0xCA, 0xCA, 0xCA, 0xCA
			};


		#endregion
	}
}
