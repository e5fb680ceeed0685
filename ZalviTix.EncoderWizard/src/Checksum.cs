/*
 * Computes a one-byte checksum by adding bytes into the int nCheck. ComputeChecksum resets the
 * sum, adds every byte and returns the low 8 bits XOR 0xff. CalculatedChecksum and Update return
 * the running low byte without that inversion.
 */
using System.IO;

namespace ZalviTix.EncoderWizard
{
	public sealed class Checksum
	{
		//instance variables
		private int   nCheck   = 0;
    public Checksum() : this(""){}

		//constructors
		public Checksum( string sUnlockCode )
		{
			if( LicenseValidator.IsValidKey(sUnlockCode) == false )
				LicenseValidator.ShowUnlicensedNotice();
		}

		//methods
		public void Init()
		{
			this.nCheck = 0;
		}


		public byte CalculatedChecksum
		{
			get
			{
				return (byte) this.nCheck;
			}
		}

		public byte Update( byte nByte )
		{
			this.nCheck += nByte;
			return this.CalculatedChecksum;
		}

		/// <summary>
		/// Example: bytes 1, 2, 3 add up to 6, giving 6 ^ 0xff = 0xF9. An empty array gives 0xFF.
		/// </summary>
		public byte ComputeChecksum( ref byte[] baInputData )
		{
			Init();
			for( int i = 0; i < baInputData.Length; i++ )
				Update( baInputData[i] );

			return (byte)(nCheck ^ 0xff );
		}

    /// <summary>
    /// Cuts each char to its low 8 bits before summing.
    /// </summary>
    public byte ComputeChecksum( ref string sInputData )
		{
			byte[] baBytes = new byte[sInputData.Length];

			for( int i = 0; i < sInputData.Length; i++ )
			{
				baBytes[i] = (byte)(sInputData[i] & 0xff);
			}
			
			return this.ComputeChecksum( ref baBytes );
		}

		/// <summary>
		/// An empty filename returns 0. That is also the checksum of data whose sum ends in 0xFF,
		/// so 0 alone does not mean failure.
		/// </summary>
		public byte ComputeFileChecksum( string sFilename )
		{
			if( sFilename.Length == 0 )
				return 0;
			
			byte[] baInputData;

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

			return this.ComputeChecksum( ref baInputData );

		}

	}//End Checksum class

}//end namespace
