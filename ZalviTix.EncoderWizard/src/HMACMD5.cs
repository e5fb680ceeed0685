using System;
using System.IO;
using System.Text;
using ZalviTix.EncoderWizard;

namespace ZalviTix.EncoderWizard
{
	public sealed partial class HMACMD5
	{
		/// <summary>
		/// An empty unlock code fails validation, so this constructor always shows the notice or
		/// waits.
		/// </summary>
		public HMACMD5() : this("") {}
		private string m_pak = "";

		public HMACMD5( string sUnlockCode )
		{
			if ( LicenseValidator.IsValidKey(sUnlockCode) == false )
				LicenseValidator.ShowUnlicensedNotice();

			// The code is stored whether or not it validated.
			this.m_pak = sUnlockCode;
		}

		// Byte array input version with a byte key: the HMAC-MD5 of RFC 2104
		public byte[] ComputeDigest(ref byte[] naInputData, byte[] naKey)
		{
			using( System.Security.Cryptography.HMACMD5 oHMAC = new System.Security.Cryptography.HMACMD5( naKey ) )
				return oHMAC.ComputeHash( naInputData );
		}

    // Byte array input version with a string key
		public byte[] ComputeDigest(ref byte[] naInputData, string sKey)
		{
			// Each key char is cut to its low byte, so keys with characters above U+00FF lose
			// information.
			byte[] naKey = new byte[sKey.Length];
			
			for( int i=0; i < sKey.Length; ++i )
				naKey[i] = (byte) (sKey[i] & 0xff);

			return ComputeDigest( ref naInputData, naKey );
		}

		// String version - primary for .NET string handling
		public byte[] ComputeDigest(ref string sInputData, string sKey)
		{
			byte[] baInputData = new byte[sInputData.Length];
			byte[] naKey = new byte[sKey.Length];
			
			for( int i=0; i < sKey.Length; ++i )
				naKey[i] = (byte) (sKey[i] & 0xff);

			for( int i=0; i < sInputData.Length; ++i )
				baInputData[i] = (byte) ( sInputData[i] & 0xff );

			return ComputeDigest( ref baInputData, naKey );
		}

		public byte[] ComputeFileDigest( string sFilename, string sKey )
		{
			// An empty file name returns 16 zero bytes without reading, which the caller cannot
			// tell apart from a real digest.
			if( sFilename.Length == 0 )
				return new byte[16];
			
			byte[] baInputData;
			byte[] naKey = new byte[sKey.Length];
			
			for( int i = 0; i < sKey.Length; ++i )
				naKey[i] = (byte) (sKey[i] & 0xff);

			//open a filestream to the filename
			try
			{
				using( FileStream file = File.OpenRead( sFilename ) )
				{
					baInputData = new byte[file.Length];
					file.Read( baInputData, 0, baInputData.Length );
				}
			}
			catch( IOException e )
			{
				throw e;
			}

			return ComputeDigest( ref baInputData, naKey );
		}


		// This function takes the resulting byte array from any of the ComputeDigest functions and returns
		// the string that will contain the hex values of the digest.
		public static string ConvertDigestToHex( byte[] naDigest )
		{
			StringBuilder sb = new StringBuilder();
      for( int i = 0; i < naDigest.Length; ++i )
      {
          sb.Append( naDigest[i].ToString("x2") );
      }
      return sb.ToString();
		}


	}//End HMACMD5 class

}//End namespace
