using System;
using System.IO;

namespace ZalviTix.EncoderWizard
{
	/// <summary>
	/// Encodes data using the yEenc format.
	/// </summary>
	public sealed class yEnc
	{
		private const int ChunkSize = 4096;

		private string unlockCode = "";

		#region Constructors
		/// <summary>
		/// Default constructor.
		/// </summary>
		public yEnc() : this("") 
		{
			;
		}

		/// <summary>
		/// Creates an encoder with an unlock code.
		/// </summary>
		/// <param name="sUnlockCode">The unlock code.</param>
		public yEnc(string sUnlockCode)
		{
			// The unlock code is checked before it is stored, and every CRC32 created later
			// receives the stored code.
			if (!LicenseValidator.IsValidKey(sUnlockCode))
			{
				LicenseValidator.ShowUnlicensedNotice();
			}
			unlockCode = sUnlockCode;
		}
		#endregion

		#region Public Procedures & Methods
		/// <summary>
		/// Encodes a string.
		/// </summary>
		/// <param name="sInputData">The string to encode.</param>
		/// <returns>The encoded string.</returns>
		public string EncodeData(string sInputData)
		{
			byte[] aCharArray = new byte[sInputData.Length];
			int iCount;
			
			char[] aReturnCharArray;

			for (iCount=0;iCount < sInputData.Length; iCount++)
				aCharArray[iCount] = (byte) (sInputData[iCount] & 0xFF);
			//Now we have the array to encode.
			aCharArray = EncodeData(ref aCharArray);
			//Now we have an encoded array, we need to convert it back to a string.
			aReturnCharArray = new char[aCharArray.Length];
			// Array.Copy widens each byte to a char of the same value, so the string holds one
			// char per encoded byte in the range 0 to 255.
			Array.Copy(aCharArray, 0, aReturnCharArray, 0, aReturnCharArray.Length);
			//Now we have a char[] array, just need to convert to string.
			return new string(aReturnCharArray);

		}


		/// <summary>
		/// Encodes a string for an indiviudal posting of a file found in a string.
		/// </summary>
		/// <param name="sInputData">The raw data to encode.</param>
		/// <param name="postname">The name of file when assembled.</param>
		/// <param name="part">The part number of the file.</param>
		/// <param name="lastpart">The last part number of the file.</param>
		/// <param name="fulllen">The total number of bytes in the entire file (original).</param>
		/// <returns>The encoded string.</returns>
		public string EncodeData(string sInputData, string postname, int part, int lastpart, int fulllen)
		{
			byte[] aCharArray = new byte[sInputData.Length];
			int iCount;
			
			char[] aReturnCharArray;

			for (iCount=0;iCount < sInputData.Length; iCount++)
				aCharArray[iCount] = (byte) (sInputData[iCount] & 0xFF);
			//Now we have the array to encode.
			aCharArray = EncodeData(ref aCharArray, postname, part, lastpart, fulllen);
			//Now we have an encoded array, we need to convert it back to a string.
			aReturnCharArray = new char[aCharArray.Length];
			Array.Copy(aCharArray, 0, aReturnCharArray, 0, aReturnCharArray.Length);
			//Now we have a char[] array, just need to convert to string.
			return new string(aReturnCharArray);

		}
		/// <summary>
		/// Encodes data.
		/// </summary>
		/// <param name="naInputData">The data to encode.</param>
		/// <returns>The encoded data.</returns>
		public byte[] EncodeData(ref byte[] naInputData)
		{
			// A part of 0 selects the single-posting header. The name given here is what appears
			// after name=.
			return EncodeData(ref naInputData, "SSI", 0, 0, 0);
		}
		/// <summary>
		/// Encodes data.
		/// </summary>
		/// <param name="naInputData">The raw data to encode.</param>
		/// <param name="postname">The name of file when assembled.</param>
		/// <param name="part">The part number of the file.</param>
		/// <param name="lastpart">The last part number of the file.</param>
		/// <param name="fulllen">The total number of bytes in the entire file (original).</param>
		/// <returns>The encoded data.</returns>
		public byte[] EncodeData(ref byte[] naInputData, string postname, int part, int lastpart, int fulllen)
		{
			// Every CRC32 instance gets the unlock code this encoder was built with.
			CRC32 myCRC = new CRC32(unlockCode);
			int iCount, chunksize, lenleft;
			byte[] naOutputData = new byte[0];

			// The chunk buffer holds up to ChunkSize bytes per pass. Input longer than that is
			// read in 4096-byte slices.
			byte[] naChunk = new byte[ChunkSize + 4];
			byte[] naChunkEnc = new byte[260];

			byte currbyte;
			int linelength = 128;
			int encdatalen = 0;
			int begin = 0, end = 0;
			int pos = 0;
			int inputpos = 0;
			int linepos = 0;
			int encpos = 0;


			string sPreHeader;
			int datalen = 0;
			int encodeddatalen = 0;

			int allocatedlen = naInputData.Length;
			byte[] allencodeddata = new byte[allocatedlen];
			//Need to build a buffer that will hold the entire outcome, otherwise we will generate excessive heap space with a byte[] array.

			//Generate the pre-header.
			linelength = 128;
			// The size= value in a multi-part header is fulllen, the whole file's byte count,
			// while the trailer's size= is this part's byte count.
			lenleft = naInputData.Length;

			System.Diagnostics.Trace.WriteLine("Encode (" + lenleft.ToString() + " bytes)");
			// A part of 0 means a single posting with no =ypart line. Any other value produces the
			// multi-part header pair.
			if (part == 0)
			{
				//Non-multipart
				sPreHeader = "=ybegin line=" + linelength.ToString() + " size=" + lenleft.ToString() + " name=" + postname + "\r\n";
				//Add the header....
				byte[] tempalldata;
				if (encdatalen + sPreHeader.Length > allocatedlen)
				{
					tempalldata = allencodeddata;
					allocatedlen = encdatalen + 10000;
					allencodeddata = new byte[allocatedlen];
					Array.Copy(tempalldata, 0, allencodeddata, 0, tempalldata.Length);
					encpos = encdatalen;
				}
				for (iCount=0; iCount < sPreHeader.Length; iCount++)
				{
					allencodeddata[encpos] = (byte)sPreHeader[iCount];
					encpos++;
					encdatalen++;
				}
				//Done.
			} 
			else
			{
				//Multi-part
				if (part == 1)
				{
					begin = 1;
					end = lenleft;
				}
				else
				{
					// Parts before the last one all have this part's length, and the last one
					// ends the file.
					end = (part == lastpart) ? fulllen : part * lenleft;
					begin = end - lenleft + 1;
				}

				// In the multi-part case this header is followed by an =ypart line. The decoder
				// always skips the line right after the header, so the order of these two lines
				// must stay as it is.
				sPreHeader = "=ybegin part=" + part.ToString() + " line=" + linelength.ToString() + 
					" size=" + fulllen.ToString() + " name=" + postname + "\r\n";

				byte[] tempalldata;
				if (encdatalen + sPreHeader.Length > allocatedlen)
				{
					tempalldata = allencodeddata;
					allocatedlen = encdatalen + 10000;
					allencodeddata = new byte[allocatedlen];
					Array.Copy(tempalldata, 0, allencodeddata, 0, tempalldata.Length);
					encpos = encdatalen;
				}
				for (iCount=0; iCount < sPreHeader.Length; iCount++)
				{
					allencodeddata[encpos] = (byte)sPreHeader[iCount];
					encpos++;
					encdatalen++;
				}
				//Add the second part of the header
				sPreHeader = "=ypart begin=" + begin.ToString() + " end=" + end.ToString() + "\r\n";

				if (encdatalen + sPreHeader.Length > allocatedlen)
				{
					tempalldata = allencodeddata;
					allocatedlen = encdatalen + 10000;
					allencodeddata = new byte[allocatedlen];
					Array.Copy(tempalldata, 0, allencodeddata, 0, tempalldata.Length);
					encpos = encdatalen;
				}
				for (iCount=0; iCount < sPreHeader.Length; iCount++)
				{
					allencodeddata[encpos] = (byte)sPreHeader[iCount];
					encpos++;
					encdatalen++;
				}
			}

			//Now that the headers are generated, we need to encode...
			myCRC.Init();
			encodeddatalen = 0;
			// chunksize here is the count of input bytes still to read. It counts down to zero and
			// ends the outer loop.
			chunksize = lenleft;

			//Chunk sizes are logical divisions of the actual data.  They may be any length up to ChunkSize.
			inputpos = pos = linepos = 0;
			// For empty input this loop never runs, so no data line is written and only the header
			// and trailer are emitted.
			while (chunksize > 0)
			{
				//Calculate the exact amount of data to read
				datalen = chunksize;

				if (datalen > ChunkSize) 
				{
					datalen = ChunkSize;
				}
				
				Array.Copy(naInputData, inputpos, naChunk, 0, datalen);
				inputpos += datalen;

				chunksize -= datalen;
				//Reset to the start of the new chunk.
				pos = 0;
				while (datalen > 0) 
				{
					//Now we loop through the data to encode it.
					currbyte = naChunk[pos];
					myCRC.Update(currbyte);
					// Each byte is shifted by 42 modulo 256 before escaping. For example, 0xD6
					// (214) becomes 0x00, 0x41 becomes 0x6B, and 0xFF becomes 0x29.
					currbyte = (byte) ((currbyte + 42) % 256);
					pos++;
					datalen--;
					//Encode prob.
					switch(currbyte)
					{
						// A byte that lands on NUL, LF, CR, '=', tab or '.' after the shift is
						// written as '=' followed by the byte plus 64. For example, 214 goes to
						// 0x00 and is emitted as "=@", which is 0x3D 0x40.
						case 0x0:
						case 0xa:
						case 0xd:
						case 0x3d:
						case (byte)'\t':
						case (byte)'.':
							// The escape byte counts toward the line length, so an escaped pair
							// can straddle the 128 limit by one byte.
							naChunkEnc[linepos] = 0x3d;
							linepos++; 
							encodeddatalen++;
							currbyte = (byte)((currbyte+64) % 256);
							break;
					}
					naChunkEnc[linepos] = currbyte;
					linepos++;	
					encodeddatalen++;

					//Check for bursted data...
					if ((encodeddatalen >= linelength) | ((datalen == 0) & (chunksize == 0)))
					{
						naChunkEnc[linepos] = 0xd;
						linepos++;
						encodeddatalen++;
						naChunkEnc[linepos] = 0xa;
						linepos++;
						encodeddatalen++;
						
						//Append to the true output array
						byte[] tempalldata;
						// The output grows to the current length plus 10000. Every single append
						// (a line of at most 131 bytes, or a header) is far smaller, so one growth
						// step is always enough.
						if (encdatalen + encodeddatalen > allocatedlen)
						{
							tempalldata = allencodeddata;
							allocatedlen = encdatalen + 10000;
							allencodeddata = new byte[allocatedlen];
							Array.Copy(tempalldata, 0, allencodeddata, 0, tempalldata.Length);
							// encpos and encdatalen advance together in this method, so they hold
							// the same value. Resetting encpos here keeps that true.
							encpos = encdatalen;
						}
						Array.Copy(naChunkEnc, 0, allencodeddata, encpos, encodeddatalen);
						encpos += encodeddatalen;
						encdatalen += encodeddatalen;
						
						encodeddatalen = 0;
						linepos = 0;
						// The buffer is cleared so that leftovers from a longer previous line
						// cannot end up in the next one.
						Array.Clear(naChunkEnc, 0, naChunkEnc.Length);
					}
				}
			}
			if (part == 0)
			{
                // The CRC is written in lowercase hex with no padding. The space before CRLF ends
                // the value for getvalue, which reads up to the next space.
                sPreHeader = "=yend size=" + lenleft.ToString() + " crc32=" + myCRC.CalculatedCRC.ToString("x") + " \r\n";
				//Add the header....
				byte[] tempalldata;
				if (encdatalen + sPreHeader.Length > allocatedlen)
				{
					tempalldata = allencodeddata;
					allocatedlen = encdatalen + 10000;
					allencodeddata = new byte[allocatedlen];
					Array.Copy(tempalldata, 0, allencodeddata, 0, tempalldata.Length);
					encpos = encdatalen;
				}
				for (iCount=0; iCount < sPreHeader.Length; iCount++)
				{
					allencodeddata[encpos] = (byte)sPreHeader[iCount];
					encpos++;
					encdatalen++;
				}
			} 
			else 
			{
                // The part number is followed by a space, which the decoder's part= lookup needs
                // in order to find where the number ends.
                sPreHeader = "=yend size=" + lenleft.ToString() + " part=" + part.ToString() + " pcrc32=" + myCRC.CalculatedCRC.ToString("x") + " \r\n";
				//Add the header....
				byte[] tempalldata;
				if (encdatalen + sPreHeader.Length > allocatedlen)
				{
					tempalldata = allencodeddata;
					allocatedlen = encdatalen + 10000;
					allencodeddata = new byte[allocatedlen];
					Array.Copy(tempalldata, 0, allencodeddata, 0, tempalldata.Length);
					encpos = encdatalen;
				}
				for (iCount=0; iCount < sPreHeader.Length; iCount++)
				{
					allencodeddata[encpos] = (byte)sPreHeader[iCount];
					encpos++;
					encdatalen++;
				}
			}
			if (part == lastpart) 
			{
				System.Diagnostics.Trace.WriteLine("Last part encoded\r\n");
			}
			naOutputData = new byte[encdatalen];
			//Build the native array
			Array.Copy(allencodeddata, 0, naOutputData, 0, encdatalen);
			return naOutputData;

		}

		/// <summary>
		/// Encodes a file.
		/// </summary>
		/// <param name="naOutputData">The encoded data.</param>
		/// <param name="sFilename">The file to read and encode from.</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataFromFile(ref byte[] naOutputData, string sFilename)
		{
			return EncodeDataFromFile(ref naOutputData, sFilename, "SSI", 0, 0, 0);
		}

		/// <summary>
		/// Encodes a file.
		/// </summary>
		/// <param name="sOutputData">The encoded data.</param>
		/// <param name="sFilename">The file to read and encode from.</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataFromFile(ref string sOutputData, string sFilename)
		{
			return EncodeDataFromFile(ref sOutputData, sFilename, "SSI", 0, 0, 0);
		}
		
		/// <summary>
		/// Encodes data to a file.
		/// </summary>
		/// <param name="naInputData">The data to encode.</param>
		/// <param name="sFilename">The filename to save to.</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataToFile(ref byte[] naInputData, string sFilename)
		{
			return EncodeDataToFile(ref naInputData, sFilename, "SSI", 0, 0, 0);
		}
		/// <summary>
		/// Encodes data to a file.
		/// </summary>
		/// <param name="sInputData">The data to encode.</param>
		/// <param name="sFilename">The filename to save to.</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataToFile(ref string sInputData, string sFilename)
		{
			return EncodeDataToFile(ref sInputData, sFilename, "SSI", 0, 0, 0);
		}

		/// <summary>
		/// Encodes a file.
		/// </summary>
		/// <param name="caOutputData">The encoded data.</param>
		/// <param name="sFilename">The file to read and encode from.</param> 
        /// <param name="postname">The name of file when assembled.</param>
		/// <param name="part">The part number of the file.</param>
		/// <param name="lastpart">The last part number of the file.</param>
		/// <param name="fulllen">The total number of bytes in the entire file (original).</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataFromFile(ref byte[] caOutputData, string sFilename, string postname, int part, int lastpart, int fulllen)
		{
			byte[] caInputData;
			// An empty file name returns false before any file access. A null name throws instead.
			if (sFilename.Length == 0) return false;  //Nothing to decode

			try 
			{
				using (FileStream fsReadFromDisk = File.OpenRead(sFilename))
				{
					caInputData = new byte[fsReadFromDisk.Length];
					// The file is read with a single Read call into a buffer sized to the whole file.
					fsReadFromDisk.Read(caInputData, 0, caInputData.Length);
				}
			}
			catch (IOException ioe) 
			{
				throw ioe;
			}

			caOutputData = EncodeData(ref caInputData, postname, part, lastpart, fulllen);
			return true;
		}

		/// <summary>
		/// Encodes a file.
		/// </summary>
		/// <param name="sOutputData">The encoded data.</param>
		/// <param name="sFilename">The file to read and encode from.</param> 
        /// <param name="postname">The name of file when assembled.</param>
		/// <param name="part">The part number of the file.</param>
		/// <param name="lastpart">The last part number of the file.</param>
		/// <param name="fulllen">The total number of bytes in the entire file (original).</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataFromFile(ref string sOutputData, string sFilename, string postname, int part, int lastpart, int fulllen)
		{
			byte[] naInputData = null;
			if (sFilename.Length == 0) return false;  //Nothing to decode
  
			// The byte overload fills naInputData, and each byte becomes one char of the same
			// value.
			if (EncodeDataFromFile(ref naInputData, sFilename, postname, part, lastpart, fulllen))
			{
				char[] sTemp = new char[naInputData.Length];
				Array.Copy(naInputData, 0, sTemp, 0, naInputData.Length);
				sOutputData = new string(sTemp);
				return true;
			}
			else
				return false;
		}
			
		/// <summary>
		/// Encodes data to a file.
		/// </summary>
		/// <param name="caInputData">The data to encode.</param>
		/// <param name="sFilename">The filename to save to.</param>
        /// <param name="postname">The name of file when assembled.</param>
		/// <param name="part">The part number of the file.</param>
		/// <param name="lastpart">The last part number of the file.</param>
		/// <param name="fulllen">The total number of bytes in the entire file (original).</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataToFile(ref byte[] caInputData, string sFilename, string postname, int part, int lastpart, int fulllen)
		{
			if (sFilename.Length == 0) return false;  //Nothing to decode

			byte[] naOutputData = EncodeData(ref caInputData, postname, part, lastpart, fulllen);
			try 
			{
				using (FileStream fsWriteToDisk = File.Create(sFilename))
					fsWriteToDisk.Write(naOutputData, 0, naOutputData.Length);
			}
			catch (IOException ioe) 
			{
				throw ioe;
			}

			return true;
		}
		/// <summary>
		/// Encodes data to a file.
		/// </summary>
		/// <param name="sInputData">The data to encode.</param>
		/// <param name="sFilename">The filename to save to.</param>
        /// <param name="postname">The name of file when assembled.</param>
		/// <param name="part">The part number of the file.</param>
		/// <param name="lastpart">The last part number of the file.</param>
		/// <param name="fulllen">The total number of bytes in the entire file (original).</param>
		/// <returns>True if the save was OK.</returns>
		public bool EncodeDataToFile(ref string sInputData, string sFilename, string postname, int part, int lastpart, int fulllen)
		{
			if (sFilename.Length == 0) return false;  //Nothing to decode

			//Okay, this section broke when character set was 8, not 7, bit.
			byte[] naInputData = new byte[sInputData.Length];
			for (int loop=0; loop < sInputData.Length; loop++)
			{
				naInputData[loop] = (byte) (sInputData[loop] & 0xFF);
			}

			return EncodeDataToFile(ref naInputData, sFilename, postname, part, lastpart, fulllen);
		}

		/// <summary>
		/// Decodes a file.
		/// </summary>
		/// <param name="caOutputData">The decoded data.</param>
		/// <param name="sFilename">The file to read and decode from.</param>
		/// <returns>True if the read was OK.</returns>
		public bool DecodeDataFromFile(ref byte[] caOutputData, string sFilename)
		{
			byte[] caInputData;
			if (sFilename.Length == 0) return false;  //Nothing to decode

			try 
			{
				using (FileStream fsReadFromDisk = File.OpenRead(sFilename))
				{
					caInputData = new byte[fsReadFromDisk.Length];
					fsReadFromDisk.Read(caInputData, 0, caInputData.Length);
				}
			}
			catch (IOException ioe) 
			{
				throw ioe;
			}

			caOutputData = DecodeData(ref caInputData);
			return true;
		}

		/// <summary>
		/// Decodes a file.
		/// </summary>
		/// <param name="sOutputData">The decoded data.</param>
		/// <param name="sFilename">The file to read and decode from.</param>
		/// <returns>True if the read was OK.</returns>
		public bool DecodeDataFromFile(ref string sOutputData, string sFilename)
		{
			byte[] naOutputData = null;
			if (sFilename.Length == 0) return false;  //Nothing to decode

			if (DecodeDataFromFile(ref naOutputData, sFilename))
			{
				char[] sTemp = new char[naOutputData.Length];
				Array.Copy(naOutputData, 0, sTemp, 0, naOutputData.Length);
				sOutputData = new string(sTemp);
				return true;
			}
			else
				return false;
		}

		/// <summary>
		/// Decodes data to a file.
		/// </summary>
		/// <param name="naInputData">The data to decode.</param>
		/// <param name="sFilename">The filename to save to.</param>
		/// <returns>True if the decode and the save were OK.</returns>
		public bool DecodeDataToFile(ref byte[] naInputData, string sFilename)
		{
			if (sFilename.Length == 0) return false;  //Nothing to decode

			string sFileName = "";
			int iCRC = 0;
			bool bDataGOOD = false;
			// The file is only written when the decode reports good data. Otherwise nothing is
			// created and the method returns false.
			byte[] naOutputData = DecodeData(ref naInputData, ref sFileName, ref iCRC, ref bDataGOOD);
			if (!bDataGOOD) return false;

			try 
			{
				using (FileStream fsWriteToDisk = File.Create(sFilename))
					fsWriteToDisk.Write(naOutputData, 0, naOutputData.Length);
			}
			catch (IOException ioe) 
			{
				throw ioe;
			}

			return true;
		}

		/// <summary>
		/// Decodes data to a file.
		/// </summary>
		/// <param name="sInputData">The data to decode.</param>
		/// <param name="sFilename">The filename to save to.</param>
		/// <returns>True if the decode and the save were OK.</returns>
		public bool DecodeDataToFile(ref string sInputData, string sFilename)
		{
			if (sFilename.Length == 0) return false;  //Nothing to decode

			byte[] naInputData = new byte[sInputData.Length];
			for (int loop=0; loop < sInputData.Length; loop++)
			{
				naInputData[loop] = (byte) (sInputData[loop] & 0xFF);
			}

			return DecodeDataToFile(ref naInputData, sFilename);
		}

		/// <summary>
		/// Decodes data.
		/// </summary>
		/// <param name="naInputData">The data to decode.</param>
		/// <returns>The decoded data.</returns>
		public byte[] DecodeData(ref byte[] naInputData)
		{
			string sFileName = "";
			int iCRC = 0;
			bool bDataGOOD = false;
			return DecodeData(ref naInputData, ref sFileName, ref iCRC, ref bDataGOOD);
		}
		/// <summary>
		/// Decodes data.
		/// </summary>
		/// <param name="naInputData">The data to decode.</param>
		/// <param name="sFileName">Returns the name of the decoded file.</param>
		/// <param name="iCRC">Return a CRC of the decoded data.</param>
		/// <param name="bDataGOOD">Return if the decode went OK.</param>
		/// <returns>The decoded data.</returns>
		public byte[] DecodeData(ref byte[] naInputData, ref string sFileName, ref int iCRC, ref bool bDataGOOD)
		{
			string sDecoded;
			byte[] naReturn;

			//We need to work on strings in order to track the offset position quickly (=ybegin)
			char[] caTemp = new char[naInputData.Length];
			string strTemp;
			int i = 0;
			Array.Copy(naInputData, 0, caTemp, 0, naInputData.Length);
			strTemp = new string(caTemp);
			//Decode the data from the data string
			sDecoded = DecodeData(ref strTemp, ref sFileName, ref iCRC, ref bDataGOOD);
			//Convert back to the raw array
			naReturn = new byte[sDecoded.Length];
			for (i=0;i< naReturn.Length;i++)
			{
				// Decoded chars come from byte values, so masking with 0xFF keeps them unchanged.
				naReturn[i] = (byte)(sDecoded[i] & 0xFF);
			}

			//Return the result
			return naReturn;
		}

		/// <summary>
		/// Decodes a string.
		/// </summary>
		/// <param name="sInputData">The string to decode.</param>
		/// <returns>The decoded string.</returns>
		public string DecodeData(ref string sInputData)
		{
			string sFileName = "";
			int iCRC = 0;
			bool bDataGOOD = false;
					
			return DecodeData(ref sInputData, ref sFileName, ref iCRC, ref bDataGOOD);

		}
		/// <summary>
		/// Decodes a string.
		/// </summary>
		/// <param name="sInputData">The data to decode.</param>
		/// <param name="sFileName">Returns the name of the decoded file.</param>
		/// <param name="iCRC">Return a CRC of the decoded data.</param>
		/// <param name="bDataGOOD">Return if the decode went OK.</param>
		/// <returns>The decoded string.</returns>
		public string DecodeData(ref string sInputData, ref string sFileName, ref int iCRC, ref bool bDataGOOD)
		{
			string sDecodedData = "";
			string fulldecode = "";
			int startpos = 0, endpos = 0, currentpart = 0;
			bool multipart = false;

			CRC32 OriginalCRC = new CRC32(unlockCode);
			CRC32 myCRC = new CRC32(unlockCode);

			string sEncodedData = "";
			int lineend = 0;
			int i = 0;
			int filesize = 0, datalen = 0, partcrc = 0, crc = 0;
			string part;

			//Detect what should be ybegin
			bool bReturn = false;
			// This scans line by line until a line starts with "=ybegin ", or until no CRLF is
			// left. If no such line exists, sEncodedData holds the last line that was read.
			while (!bReturn && i < sInputData.Length)
			{
				sEncodedData = ReadDataLine(ref sInputData, i, ref lineend);
				if (sEncodedData.Length >= 8)
					if (sEncodedData.Substring(0,8) == "=ybegin ")
						bReturn = true;
					else
						bReturn = false;

				//Position at what is supposed to be the first byte of data...
				i = lineend+2;
				// ReadDataLine gives -1 when there is no further CRLF. At that point i has already
				// been set to 1 and would go back to the start, so the loop must stop.
				if (lineend == -1) break;
			}
			// Single and multi-part decoding is chosen only by whether the first ybegin line
			// contains " part=".
			if (sEncodedData.IndexOf(" part=") != -1)
				multipart = true;
			else
				multipart = false;

			if (multipart)
			{
				//Start at the first part, and try to pull out a part at a time.
				currentpart = 1;
				
				//Loop until we can't find more parts.
				fulldecode = "";

				bReturn = true;
				while (bReturn)
				{
					// Parts are looked up as 1, 2, 3 and so on. The loop ends at the first number
					// that is missing, so any parts after a gap are ignored.
					bReturn = FindPartfromData(ref sInputData, currentpart, ref startpos, ref endpos, ref datalen, ref filesize, ref partcrc, ref crc, ref sFileName);
					iCRC = crc;
					
					if (bReturn)
					{
						part = sInputData.Substring(startpos, endpos-startpos);

						//Pull out the actual data for this particular part.
						bDataGOOD = DecodePartfromData(ref part, ref sDecodedData, ref partcrc, ref myCRC);
						if (bDataGOOD)
						{
							// A size of -1 means the trailer had no size=, and the part is
							// accepted without a length check. On a mismatch the data joined so
							// far is returned with bDataGOOD false.
							if ((datalen == -1) || (datalen == sDecodedData.Length))
							{
								fulldecode = fulldecode + sDecodedData;
							}
							else
							{  
								bDataGOOD = false;
								bReturn = false;
								return fulldecode;
							}
						}
						//Need to see if we're done...add otherwise...
						currentpart++;
					}
				}
				//Should be decoded, but we need to check the data size.
				if ((fulldecode.Length != filesize) && (filesize != -1))
					bDataGOOD = false;
				return fulldecode;
			} 

			bDataGOOD = FindPartfromData(ref sInputData, ref startpos, ref endpos, ref filesize, ref partcrc, ref crc, ref sFileName);
			iCRC = crc;
			
			if (bDataGOOD)
			{
				part = sInputData.Substring(startpos, endpos-startpos);

				//Pull out the actual data for this particular part.
				bDataGOOD = DecodePartfromData(ref part, ref sDecodedData, ref partcrc, ref myCRC);
				if (bDataGOOD) 
				{
					// filesize here is the trailer size=, and crc its crc32= (-1 when absent). The
					// header and trailer sizes were already compared in FindPartfromData.
					if (((filesize != sDecodedData.Length) && (filesize != -1)) || ((crc != -1) && (crc != myCRC.CalculatedCRC)))
						bDataGOOD = false;
					else
					{
						fulldecode = sDecodedData;
					}
				}
		
			}
			//Should be decoded, but we need to check the data size.
			return fulldecode;

		}
		/// <summary>
		/// This reads leading hex digits in either case and stops at the first other character. For
		/// example, "1f " gives 31.
		/// </summary>
		private uint hextoint(string s)
		{
			uint returnvalue = 0;
			byte uctemp;
			bool bNext = true;
			int i=0;
			while (bNext)
			{
				bNext = false;
				uctemp = (byte) s[i];
				i++;
				if ((uctemp >= 48) & (uctemp <= 57))
				{
					returnvalue = (uint)((returnvalue << 4) + ((uctemp-48) & 15));
					bNext = true;
				}
				if ((uctemp >= 65) & (uctemp <= 70))
				{
					returnvalue = (uint) ((returnvalue << 4 ) + ((uctemp - 55) & 15));
					bNext = true;
				}
				if ((uctemp >= 97) & (uctemp <= 102))
				{
					returnvalue = (uint) ((returnvalue << 4 ) + ((uctemp - 87) & 15));
					bNext = true;
				}
			}
			return returnvalue;
		}
		/// <summary>
		/// The value runs from just after the keyword to the next space, or to the end of the
		/// string. A name= value, which may hold spaces, runs to the end of the string. An empty
		/// value returns false and leaves sResult as the empty string.
		/// </summary>
		private bool getvalue(ref string strInput, string strKeyWord, ref string sResult)
		{
			int i;
			int index;
			
			// The first occurrence wins, so " size=" inside a name value that comes before the
			// real key would be picked up instead.
			index = strInput.IndexOf(strKeyWord);
			if (index != -1)
			{
				index += strKeyWord.Length;
				if (index < strInput.Length)
				{
					i = (strKeyWord == " name=") ? -1 : strInput.IndexOf(" ", index);
					if (i == -1) i = strInput.Length;
					if (i != -1)
					{
						sResult = strInput.Substring(index,i-index);
						return sResult.Length > 0;
					}
				}
			}
			return false;
		}
		/// <summary>
		/// This finds the =ybegin header whose part= matches PartRequested. It then checks the
		/// first =yend trailer after it and returns the data span between them. The data starts two
		/// lines after the header, because the =ypart line is skipped.
		/// </summary>
		private bool FindPartfromData(ref string strEncodedData, int PartRequested, ref int start, ref int end, ref int datalen, ref int filesize, ref int crc, ref int crc32, ref string currentname)
		{
			//Search through the data and find the part requested and 
			//tunnel to it.  Then extract the data...
			bool returnvalue = false;
			int startpos = 0, posheaders = 0, numberpos = 0, loop = 0;
			int partnumber = 0;
	
			string header, footer, part;
	
			while (!returnvalue)
			{
				if (startpos >= strEncodedData.Length) break;
				//Locate the header
				startpos = strEncodedData.IndexOf("=ybegin", startpos);
				if (startpos == -1) break;
				//Locate the end of the header.
				header = ReadDataLine(ref strEncodedData, startpos, ref posheaders);
				// startpos is moved past the header so that a header that does not match is not
				// found again.
				startpos = startpos + header.Length+2;
				//Skip the line that follows the header.
				ReadDataLine(ref strEncodedData, posheaders+2, ref startpos);

				startpos += 2; //Position at the first pos of the data.
				//Make sure this is a multipart file.
				numberpos = header.IndexOf(" part=");
				if (numberpos != -1)
				{
					numberpos += 6; //Hopefully the next character.
					//Now find the next space...complete the search for the number
					if (numberpos < header.Length)
					{
						//Find where the number ends...good but inefficient
						loop = header.IndexOf(" ", numberpos);
						if (loop != -1)
						{
							part = header.Substring(numberpos, loop-numberpos);
							if (part.Length > 0)
							{
								// int.Parse throws if the text between part= and the next space is
								// not a decimal number.
								partnumber = int.Parse(part);
								if (partnumber == PartRequested)
								{
									//Found the part ok, do other stuff...
									returnvalue = true;
									//Found the piece...now we need to find the size and name.
									if (getvalue(ref header, " size=", ref part)) 
										filesize = int.Parse(part);
									else
										filesize = -1;
									if (getvalue(ref header, " name=", ref part)) 
										currentname = part;
									else
										currentname = "SSI";
								}
							}
						}
					}
				}
				if (!returnvalue)
					startpos = posheaders+2;
			}
			if (returnvalue)
			{
				returnvalue = false;

				// The data ends at the CRLF before =yend. That CRLF is left out of the span and
				// skipped anyway by DecodePartfromData.
				posheaders = strEncodedData.IndexOf("\r\n=yend", startpos);
				if (posheaders == -1)
				{
					return false;
				}
				footer = ReadDataLine(ref strEncodedData, posheaders+2, ref loop);
				
				//Find the part member to see if this is the right one
				numberpos = footer.IndexOf(" part=");
				if (numberpos != -1)
				{
					numberpos += 6; //Hopefully the next character.
					//Now find the next space...complete the search for the number
					if (numberpos < footer.Length)
					{
						//Find where the number ends...good but inefficient
						loop = footer.IndexOf(" ", numberpos);
						if (loop != -1)
						{
							part = footer.Substring(numberpos, loop-numberpos);
							if (part.Length > 0)
							{
								partnumber = int.Parse(part);
								if (partnumber == PartRequested)
								{
									//Found the part ok, do other stuff...
									returnvalue = true;
									//Found the piece...now we need to find the size and crcs.
									if (getvalue(ref footer, " size=", ref part)) 
										datalen = int.Parse(part);
									else
										datalen = -1;
									// pcrc32= and crc32= are both read as hex.
									if (getvalue(ref footer, " pcrc32=", ref part)) 
										crc = int.Parse(part, System.Globalization.NumberStyles.HexNumber);
									else
										crc = -1;
									if (getvalue(ref footer, " crc32=", ref part)) 
										crc32 = int.Parse(part, System.Globalization.NumberStyles.HexNumber);
									else
										crc32 = -1;
								}
							}
						}
					}
				}
			}
			if (returnvalue)
			{
				start = startpos;
				end = posheaders;	
			}
			return returnvalue;

		}
		/// <summary>
		/// This is the single-posting lookup. It takes the first =ybegin and the first following
		/// =yend, and fails when the header and trailer size= values differ. Both are -1 when they
		/// are absent.
		/// </summary>
		private bool FindPartfromData(ref string strEncodedData, ref int start, ref int end, ref int filesize, ref int crc, ref int crc32, ref string filename)
		{
			int startpos;
			int endpos;
			int datalen;
			string header;
			string footer;
			string value = "";
			int datapos = 0;

			startpos = strEncodedData.IndexOf("=ybegin");
			if (startpos == -1) 
			{
				return false;
			}
			header = ReadDataLine(ref strEncodedData, startpos, ref datapos);
			// The data starts right after the header line and its CRLF.
			startpos = startpos + header.Length+2;
			if (!getvalue(ref header, " size=", ref value))
				datalen = -1;
			else
				datalen = int.Parse(value);
			if (!getvalue(ref header, " name=", ref value))
				filename = "SSI";
			else
				filename = value;

			//Bulletproof this end a bit
			endpos = strEncodedData.IndexOf("\r\n=yend", startpos);
			if (endpos == -1) 
			{
				return false;
			}

			footer = ReadDataLine(ref strEncodedData, endpos+2, ref datapos);

			if (getvalue(ref footer, " size=", ref value))
				filesize = int.Parse(value);
			else
				filesize = -1;

			if (getvalue(ref footer, " pcrc32=", ref value))
				crc = int.Parse(value, System.Globalization.NumberStyles.HexNumber);
			else
				crc = -1;

			if (getvalue(ref footer, " crc32=", ref value))
				crc32 = int.Parse(value, System.Globalization.NumberStyles.HexNumber);
			else
				crc32 = -1;

			if (datalen != filesize)
			{
				return false;
			}

			//Select the data
			start = startpos;
			end = endpos;
			return true;
		}
		/// <summary>
		/// This returns the text from pos up to the next CRLF, without the CRLF, and sets endline
		/// to that CRLF's index. When there is no CRLF, it returns the rest of the string and sets
		/// endline to -1.
		/// </summary>
		private string ReadDataLine(ref string inputstring, int pos, ref int endline)
		{
			string temp;
			endline = inputstring.IndexOf("\r\n", pos);
			if (endline == -1)
			{
				temp = inputstring.Substring(pos);
			} 
			else
			{
				temp = inputstring.Substring(pos, endline-pos);
			}
			return temp;
		}

		/// <summary>
		/// This decodes one data span. CR, LF and NUL are skipped, and "=x" gives x minus 64 minus
		/// 42. For example, "=@" gives 0x40 - 64 - 42, which wraps to 214, and "k" gives 0x6B - 42
		/// = 0x41. The result is also fed into the caller's running CRC.
		/// </summary>
		private bool DecodePartfromData(ref string strEncodedData, ref string data, ref int crc, ref CRC32 dataCRC)
		{

			byte currbyte = 0;
			string strInputData;
			byte[] myRawData = new byte[1];
			byte[] helper;

			const int ResizeData = 10000;
			int allocatedlen = ResizeData;

			int offset = 0, j = 0, extlen;
			CRC32 mydataCRC = new CRC32(unlockCode);
			int z = 0;
			int aLocation = 0;
			mydataCRC.Init();

			extlen = strEncodedData.Length;
			myRawData = new byte[allocatedlen];

			strInputData = strEncodedData;
			while (j < extlen)
			{
				// Line breaks and NULs are never data, because the encoder always escapes those
				// bytes.
				if ((strInputData[z] == 0xd) || (strInputData[z] == 0xa) 
					|| (strInputData[z] == 0x0))
				{

					z++;
					j++;
					continue;
				} 
				if (strInputData[z] == '=')
				{
					//This is okay, because we can't end a (valid) part with a "=", becaused it would
					//be directly followed by a "y"
					if (j + 1 < extlen)
					{
						z++;
						currbyte = (byte) strInputData[z];
						// Byte arithmetic wraps modulo 256, which undoes the encoder's +64 and
						// +42.
						currbyte -= 64;
						j++;
					}
					else
					{
						return false;
					}
				}
				else
				{
					currbyte = (byte) strInputData[z];
				}
				currbyte -= 42;
				z++;
				j++;
				// The buffer grows in 10000-byte steps when it is full. aLocation is kept equal to
				// offset.
				if (offset + 1 > allocatedlen)
				{
					//Adjustment
					helper = myRawData;
					allocatedlen = offset + ResizeData;

					myRawData = new byte[allocatedlen];
					Array.Copy (helper, 0, myRawData, 0, helper.Length);
					aLocation = offset;
				}
				myRawData[aLocation] = currbyte;
				mydataCRC.Update(currbyte);
				dataCRC.Update(currbyte);
				aLocation ++;
				offset++;
			}

			//Turn it back into a string...but not a decoded one...
			char[] temp1 = new char[offset];
			// The decoded bytes are returned as one char per byte, in the range 0 to 255.
			Array.Copy(myRawData, 0, temp1, 0, offset);
			// This CRC covers only this span, while dataCRC keeps accumulating across parts. An
			// expected CRC given in crc (-1 for none) that differs from it fails the span.
			if ((crc != -1) && (crc != mydataCRC.CalculatedCRC)) return false;
			crc = mydataCRC.CalculatedCRC;
			data = new String(temp1);
			return true;
		}
		#endregion

	}
}
