/*
 * Converts between raw bytes and Base64 text. The string and file wrappers all pass their data to
 * the two byte-array methods, EncodeData and DecodeData. Encoding packs up to three input bytes
 * into a 24-bit integer and emits four alphabet characters or '=' padding for each group. It then
 * copies the result into a second buffer that inserts CR LF after every 76 characters. Decoding
 * reads the text four data slots at a time, and DecodeChar turns each character into six bits at a
 * given shift while skipping line breaks and unknown characters. Each constructor checks the
 * unlock code before any coding is done.
 */
using System;
using System.IO;

namespace ZalviTix.EncoderWizard
{
	public sealed class Base64
	{
		/// <summary>
		/// Line width EncodeData uses when wrapping its output: 76 characters, then CR LF.
		/// </summary>
		private const int nLineLength = 76;

		/// <summary>
		/// Forwards an empty unlock code to the other constructor, so the same check runs.
		/// </summary>
		public Base64() : this("") {}
		private bool bReserved = false;

		/// <summary>
		/// The key check runs once per instance. An invalid code only triggers
		/// LicenseValidator.ShowUnlicensedNotice, and the object is still built and usable.
		/// </summary>
		public Base64( string sUnlockCode )
		{
			if ( LicenseValidator.IsValidKey(sUnlockCode) == false )
				LicenseValidator.ShowUnlicensedNotice();
		}

    #region Decoding/Decryption

		/// <summary>
		/// Returns a new array of decoded bytes and never assigns to the input. For each group,
		/// nData collects four 6-bit values at shifts 18, 12, 6 and 0. nBytes counts down from 4
		/// for each real data character, so it ends at 4 minus the number of data characters. '='
		/// (65) fills a slot with zero bits without being counted.
		/// </summary>
		public byte [] DecodeData( ref byte[] sInputData )
		{
			int			i = 0;
      /*
      * Six input bits will make up an index into a 64 character table.
      * Input bits are copied into an unsigned int to do this.
      */
			byte[]		caBuffer	= new byte[4];
			// 24-bit accumulator for one group, cleared at the start of each pass.
			uint		nData		= 0;
			int			nTemp		= 0;
			int			nBytes		= 0;
			int			nTotIn;
			int			nTotOut;
			int			nBytesOut	= 0;

			nTotIn	= sInputData.Length;
			// Every three output bytes need four input characters, so the output cannot be longer
			// than the input; the buffer is trimmed to nBytesOut at the end.
			nTotOut = nTotIn;
			byte[]		caOutputData= new byte[nTotOut];

			
			// Each pass consumes one group. The i < nTotIn checks between slots let a group that
			// is cut short by the end of input stop early, with its missing slots left as zero
			// bits.
			while( i < nTotIn)
			{
				nData = 0;
				nBytes = 4;
				do
				{
					// The do-while retries the same slot while DecodeChar reports 100 (CR, LF or
					// any byte outside the alphabet), so those bytes are skipped without using up
					// a slot.
					DecodeChar( sInputData[i], ref nTemp, ref nData, 18);
					switch(nTemp)
					{
						case 65:	// = -> 65 is as close as we can get to something negative
						case 100:	// NEWLINE
							break;

						default:
              nBytes--;
							break;
					}
					i++;
				}
				while( (nTemp == 100) && (i < nTotIn) );		// NEWLINE
				


				if( i < nTotIn)
				{
					do
					{
						DecodeChar( sInputData[i], ref nTemp, ref nData, 12);
						switch(nTemp)
						{
							case 65:	// = -> 65 is as close as we can get to something negative
							case 100:	// NEWLINE
								break;

							default:
								nBytes--;
								break;
						}
						i++;
					}
					while( (nTemp == 100) && (i < nTotIn) );		// NEWLINE

					if( i < nTotIn)
					{
						do
						{
							DecodeChar( sInputData[i], ref nTemp, ref nData, 6);
							switch(nTemp)
							{
								case 65:	// = -> 65 is as close as we can get to something negative
								case 100:	// NEWLINE
									break;

								default:
									nBytes--;
									break;
							}
							i++;
						}
						while( (nTemp == 100) && (i < nTotIn) );		// NEWLINE

						if( i < nTotIn)
						{
							do
							{
								DecodeChar( sInputData[i], ref nTemp, ref nData, 0);
								switch(nTemp)
								{
									case 65:	// = -> 65 is as close as we can get to something negative
									case 100:	// NEWLINE
										break;

									default:
                    nBytes--;
										break;
								}
								i++;
								// The fourth slot stops on the first byte that is not skipped, the
								// same rule the three do-while conditions above use.
								if( nTemp != 100 )	// NEWLINE
									break;
							}
							while( i < nTotIn );

						}
					}
				}



				// For example, "TWE=" has three data characters, so nBytes is 1 and j runs 2..1,
				// giving two bytes. "TQ==" leaves nBytes at 2, giving one byte. A slot missing
				// where the input runs out mid-group counts as no data, so "TWE" gives two bytes too.
				if( nBytes <= 2 )
				{
					// A group with only one data character leaves nBytes at 3, so it adds no
					// bytes.
					for( int j = 2; j >= nBytes; j-- )
					{
						caOutputData[nBytesOut] = (byte)( ( nData >> (j * 8) ) & 0xff );
						nBytesOut++;
					}
				}

				// Fires when i lands in the first five positions of a 1024 block, such as 1024 to
				// 1028. Four-character groups always step into that window, but line breaks can
				// make a group step past it.
				if( (i % 1024) < 5 )
					this.UpdateProgress( i, nTotIn, false );
			}
			// Final report with i equal to nTotIn.
			this.UpdateProgress( i, nTotIn, false );
			byte[] caOutBuffer = new byte[nBytesOut];
			Array.Copy( caOutputData, 0, caOutBuffer, 0, nBytesOut );
			return caOutBuffer;

		}

		/// <summary>
		/// Each char is cut to its low 8 bits before decoding. Each decoded byte becomes the char
		/// with the same code, so bytes 128-255 map to U+0080-U+00FF and are not read as UTF-8.
		/// </summary>
		public string DecodeData( ref string sInputData )
		{
			byte[] aReturnData = new byte[sInputData.Length];
			int i;
			for( i = 0; i < sInputData.Length; i++ )
			{
				aReturnData[i] = (byte)(sInputData[i] & 0xff);
			}
			aReturnData = this.DecodeData( ref aReturnData );

			char[] sReturnChars = new char[aReturnData.Length];
			Array.Copy( aReturnData, 0, sReturnChars, 0, sReturnChars.Length );
			return new string( sReturnChars );
		}

		/// <summary>
		/// Reads the whole file with one Read call into an array sized from the file length, then
		/// decodes it into caOutputData. An empty filename returns false and leaves caOutputData
		/// alone; an IOException is thrown again to the caller.
		/// </summary>
		public bool DecodeDataFromFile( ref byte[] caOutputData, string sFilename )
		{
			if( sFilename.Length == 0 )
				return false;
			
			byte[] caInputData = null;
			//open a filestream to the filename
			try
			{
				using( FileStream file = File.OpenRead( sFilename ) )
				{
					caInputData = new byte[file.Length];
					file.Read( caInputData, 0, caInputData.Length );
				}
			}
			catch( IOException e )
			{
				throw e;
			}

			caOutputData = DecodeData( ref caInputData );
			return true;
		}

		// To make calling easier for VBScript programmers
		public bool DecodeDataFromFile( ref string sOutputData, string sFilename )
		{
			if( sFilename.Length == 0 )
				return false;
			byte[] caOutputData = null;
			if( this.DecodeDataFromFile( ref caOutputData, sFilename ) == true )
			{
				char[] charsOutput = new char[caOutputData.Length];
				Array.Copy( caOutputData, 0, charsOutput, 0, caOutputData.Length );
				sOutputData = new string( charsOutput );
				for( int i = 0; i < sOutputData.Length; i++ )
				{
					
				}
				return true;
			}
			else
				return false;
		}

		  /// <summary>
		  /// Decodes the given bytes and writes them to sFilename, which File.Create creates or
		  /// overwrites.
		  /// </summary>
		  public bool DecodeDataToFile( ref byte[] caInputData, string sFilename )
		  {
			  if( sFilename.Length == 0 )
				  return false;

			  byte[] caOutputData = DecodeData( ref caInputData );
			  // open a filestream to the filename
			  try
			  {
				  using( FileStream file = File.Create( sFilename ) )
					  file.Write( caOutputData, 0, caOutputData.Length );
			  }
			  catch( IOException e )
			  {
				  throw e;
			  }
			  return true;
		  }

		  /// <summary>
		  /// Cuts each char to its low 8 bits, then decodes and writes through the byte-array
		  /// overload.
		  /// </summary>
		  public bool DecodeDataToFile( ref string sInputData, string sFilename )
		  {
			  if( sFilename.Length == 0 )
				  return false;
			  byte[] caOutputData = new byte[sInputData.Length];
			  for( int i = 0; i < sInputData.Length; i++ )
			  {
				  caOutputData[i] = (byte)( sInputData[i] & 0xff );
			  }
			  return DecodeDataToFile( ref caOutputData, sFilename );
		  }
    #endregion Decoding/Decryption


    #region Encoding/Encryption

		/// <summary>
		/// Uses the same char-to-byte and byte-to-char rules as the string DecodeData overload, so
		/// only chars up to U+00FF survive unchanged.
		/// </summary>
		public string EncodeData( ref string sInputData )
		{
			byte[] aReturnData = new byte[sInputData.Length];
			int i;
			for( i = 0; i < sInputData.Length; i++ )
			{
				aReturnData[i] = (byte)(sInputData[i] & 0xff);
			}
			aReturnData = this.EncodeData( ref aReturnData );

			char[] sReturnChars = new char[aReturnData.Length];
			Array.Copy( aReturnData, 0, sReturnChars, 0, sReturnChars.Length );
			return new string( sReturnChars );
		}

		/// <summary>
		/// Returns Base64 bytes with CR LF line breaks. An empty input is returned as the same
		/// array instance.
		/// </summary>
		public byte [] EncodeData( ref byte[] sInputDataArray )
		{
			byte[] sOutputData;
			int nPad = 0;
			int i = 0;
			int j = 0;
			int nTemp = 0;
			long nTotalInput = sInputDataArray.Length;
			long nTotalOutput = 0;
			long k = 0;

      /*
      * Wholly Paranoia
      */
			if( sInputDataArray.Length == 0 )
				return sInputDataArray;

/* Output string */
			string sEnc = String.Empty;

      // CalculateOutput allocates at least 10 bytes more than needed. k counts the bytes actually
      // written, so the wrapping step uses k and not sOutputData.Length.
      nTotalOutput = Base64.CalculateOutput( sInputDataArray );
			sOutputData = new byte[nTotalOutput];
			nTotalOutput = 0;

			while( i < nTotalInput )
			{
				nPad = 0;
				nTemp = 0;

				// The masks keep each byte in its own 8-bit field. Example: bytes 0x4D 0x61 give
				// nTemp 0x4D6100 and nPad 1, then indices 19, 22 and 4, which become "TWE"
				// followed by one '='.
				nTemp = (sInputDataArray[i] << 16) & 16711680;
				i++;
				
				if( i < nTotalInput )
				{
					nTemp |= (sInputDataArray[i] << 8) & 65280;
					i++;

					if( i < nTotalInput )
					{
						nTemp |= sInputDataArray[i] & 255;
						i++;
					}
					else
						nPad = 1;
				}
				else
					nPad = 2;


        j = (nTemp >> 18) & 63;		// 6 bits, bits 0 - 5
        sOutputData[k] = (byte)Base64.sBase64Chars[j];
				k++;
				nTotalOutput++;

				j = (nTemp >> 12) & 63;		// 6 bits, bits 6 - 11
				sOutputData[k] = (byte)Base64.sBase64Chars[j];
				k++;
				nTotalOutput++;

				// nPad 2 (one input byte) writes two characters and "=="; nPad 1 writes three
				// characters and "=".
				if( nPad < 2 )
				{
					j = (nTemp >> 6) & 63;		// 6 bits, bits 12 - 17
					sOutputData[k] = (byte)Base64.sBase64Chars[j];
					k++;
					nTotalOutput++;

					if( nPad == 0 )
					{
						j = nTemp & 63;				// 6 bits, bits18 - 23
						sOutputData[k] = (byte)Base64.sBase64Chars[j];
						k++;
						nTotalOutput++;
					}
					else
					{
						sOutputData[k] = 0x3d;		// ascii '='
						k++;
						nTotalOutput++;
					}
				}
				else
				{
					sOutputData[k] = 0x3d;		// ascii '='
					k++;
					nTotalOutput++;

					sOutputData[k] = 0x3d;		// ascii '='
					k++;
					nTotalOutput++;
				}
				
				// Same progress window as in DecodeData, here stepping three input bytes per
				// group.
				if( (i % 1024) < 5 )
					this.UpdateProgress( i, nTotalInput, true );
			}
			int nComputeResult = 0;
			int nDest = 0;
			int nProcessed = 0;
			int nOutLength = 0;
			int nTotalEncoded = (int)k;
			int nSource = 0;
			nTemp = 0;
			// Allows two bytes of CR LF for each full line, plus slack. Example: 760 encoded bytes
			// give 10 * 2 + 760 + 100 = 880.
			nComputeResult = ( sOutputData.Length / nLineLength * 2 ) + sOutputData.Length + 100;
			byte[] sEncodedChars = new byte[nComputeResult];
			nTemp = 0;
			// Copies the k encoded bytes, using nTemp as the count of characters on the current
			// line.
			while( nProcessed < nTotalEncoded )
			{
				sEncodedChars[nDest] = sOutputData[nSource];
				nDest++;
				nSource++;
				nTemp = nTemp + 1;
				nProcessed++;
				nOutLength++;
				// A break follows every 76th character, even the last one when the total is an
				// exact multiple of 76. So 57 input bytes (76 characters) end in CR LF.
				if( nTemp >= nLineLength )
				{
					sEncodedChars[nDest] = 13;
					nDest++;
					sEncodedChars[nDest] = 10;
					nDest++;
					nOutLength = nOutLength + 2;
					nTemp = 0;
				}
			}
			this.UpdateProgress( i, nTotalInput, true );			
			// nOutLength counts the copied characters plus 2 for each break, which is exactly how
			// much of the buffer was filled.
			byte[] sReturnData = new byte[nOutLength];
			Array.Copy( sEncodedChars, 0, sReturnData, 0, nOutLength );
			return sReturnData;
			
		}

		/// <summary>
		/// Same read-whole-file steps as DecodeDataFromFile, then encodes. Returns false only for
		/// an empty filename.
		/// </summary>
		public bool EncodeDataFromFile( ref byte[] caOutputData, string sFilename )
		{
			if( sFilename.Length == 0 )
				return false;
			byte[] caInputData = null;
			//open a filestream to the filename
			try
			{
				using( FileStream file = File.OpenRead( sFilename ) )
				{
					caInputData = new byte[file.Length];
					file.Read( caInputData, 0, caInputData.Length );
				}
			}
			catch( IOException e )
			{
				throw e;
			}

			caOutputData = EncodeData( ref caInputData );
			return true;
		}

		// To make calling easier for VBScript programmers
		public bool EncodeDataFromFile( ref string sOutputData, string sFilename )
		{
			if( sFilename.Length == 0 )
				return false;
			byte[] caOutputData = null;
			if( this.EncodeDataFromFile( ref caOutputData, sFilename ) == true )
			{
				char[] charsOutput = new char[caOutputData.Length];
				Array.Copy( caOutputData, 0, charsOutput, 0, caOutputData.Length );
				sOutputData = new string( charsOutput );
				for( int i = 0; i < sOutputData.Length; i++ )
				{
					
				}
				return true;
			}
			else
				return false;
		}

		/// <summary>
		/// Encodes and then writes the result to sFilename, which File.Create creates or
		/// overwrites.
		/// </summary>
		public bool EncodeDataToFile( ref byte[] caInputData, string sFilename )
		{
			if( sFilename.Length == 0 )
				return false;

			byte[] caOutputData = EncodeData( ref caInputData );
			// open a filestream to the filename
			try
			{
				using( FileStream file = File.Create( sFilename ) )
					file.Write( caOutputData, 0, caOutputData.Length );
			}
			catch( IOException e )
			{
				throw e;
			}
			return true;
		}

		// To make calling easier for VBScript programmers
		public bool EncodeDataToFile( ref string sInputData, string sFilename )
		{
			if( sFilename.Length == 0 )
				return false;
			byte[] caOutputData = new byte[sInputData.Length];
			for( int i = 0; i < sInputData.Length; i++ )
			{
				caOutputData[i] = (byte)( sInputData[i] & 0xff );
			}
			return EncodeDataToFile( ref caOutputData, sFilename );
		}

    #endregion Encoding/Encryption
		
    #region Private_Members
		/// <summary>
		/// Indexes 0-63 are the alphabet. The encoder masks every index with 63, so the '=' at
		/// index 64 is never chosen; padding is written directly as 0x3d.
		/// </summary>
		private static string sBase64Chars =		//index -> base64 char lookup table
			"ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/=";

		private static char[] caBase64Chars =
			sBase64Chars.ToCharArray();

		/// <summary>
		/// Maps one input byte to its value in dData. 'A'-'Z' give 0-25, 'a'-'z' give 26-51 (ch -
		/// 'G', so 'a' is 97 - 71 = 26), '0'-'9' give 52-61 (ch + 4, so '0' is 48 + 4 = 52), and
		/// '+' and '/' give 62 and 63 through '&gt;' and '?'. '=' gives 65 and any other byte gives
		/// 100.
		/// </summary>
		static void DecodeChar( byte ch, ref int dData, ref uint nData, int iPos )
		{
			dData = 'A';
			if( (ch >= '0') && (ch <= '9') )		dData = (byte)( ch + 4 );

			switch( ch )
			{
				case (byte)'0' :
				case (byte)'1' :
				case (byte)'2' :
				case (byte)'3' :
				case (byte)'4' :
				case (byte)'5' :
				case (byte)'6' :
				case (byte)'7' :
				case (byte)'8' :
				case (byte)'9' :
				{
					dData = (byte)( ch + 4 );
					break;
				}
        case (byte)'A' :
        case (byte)'B' :
        case (byte)'C' :
        case (byte)'D' :
        case (byte)'E' :
        case (byte)'F' :
        case (byte)'G' :
        case (byte)'H' :
        case (byte)'I' :
        case (byte)'J' :
        case (byte)'K' :
        case (byte)'L' :
        case (byte)'M' :
        case (byte)'N' :
        case (byte)'O' :
        case (byte)'P' :
        case (byte)'Q' :
        case (byte)'R' :
        case (byte)'S' :
        case (byte)'T' :
        case (byte)'U' :
        case (byte)'V' :
        case (byte)'W' :
        case (byte)'X' :
        case (byte)'Y' :
        case (byte)'Z' :
				{
					dData = (byte)( ch - 'A' );
					break;
				}
        case (byte)'a' :
        case (byte)'b' :
        case (byte)'c' :
        case (byte)'d' :
        case (byte)'e' :
        case (byte)'f' :
        case (byte)'g' :
        case (byte)'h' :
        case (byte)'i' :
        case (byte)'j' :
        case (byte)'k' :
        case (byte)'l' :
        case (byte)'m' :
        case (byte)'n' :
        case (byte)'o' :
        case (byte)'p' :
        case (byte)'q' :
        case (byte)'r' :
        case (byte)'s' :
        case (byte)'t' :
        case (byte)'u' :
        case (byte)'v' :
        case (byte)'w' :
        case (byte)'x' :
        case (byte)'y' :
        case (byte)'z' :
				{
					dData = (byte)( ch - 'G' );
					break;
				}
        case (byte)'+' :
				{
					dData = (byte)'>';
					break;
				}
        case (byte)'/' :
				{
					dData = (byte)'?';
					break;
				}
        case (byte)'=' :
				{
					dData = 'A';
					break;
				}
				default :
				{
					dData = 100;
					break;
				}
			}
			// Only real values are shifted by iPos and ORed into nData. 65 adds no bits, and 100
			// leaves nData unchanged.
			if( dData != 100 )
				nData |= (uint)(dData == 'A' || dData == 100 ? 0 : dData << iPos);
		}
		
    #region IndividualFunctions

    #region EncodingIndividualFunctions
    
    /// <summary>
    /// Upper bound on encoded length before line breaks: floor(n * 4 / 3), plus 2 or 1 for a
    /// partial group, plus 10. For n = 4 this is 5 + 2 + 10 = 17, while encoding needs 8.
    /// </summary>
    static long CalculateOutput( byte[] String )
		{
			long Length = String.Length;
			int nSublength = 0;

			if( ( Length % 3 ) == 2)
				nSublength = 1;
			
			if( ( Length % 3 ) == 1)
				nSublength = 2;

			Length = (long)( Length / 3d * 4d ) + nSublength + 10;
			return Length;
		}

    #endregion EncodingIndividualFunctions

    #region DecodingIndividualFunctions

    #endregion DecodingIndividualFunctions

    #region Ungrouped_Functions

    #endregion Ungrouped_Functions

    #endregion IndividualFunctions

		/// <summary>
		/// Both coding loops call this with the current position, the total length and whether they
		/// are encoding.
		/// </summary>
		void UpdateProgress( long nCount, long nTotBytes, bool bEncoding )
		{
		}
    #endregion Private_Members

	}//End Base64 Class
	
}//End Namespace
