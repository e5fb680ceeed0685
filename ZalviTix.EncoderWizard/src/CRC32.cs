namespace ZalviTix.EncoderWizard
{
	/// <summary>
	/// The CRC-32 (reflected polynomial 0xEDB88320, as in zip and Ethernet) that yEnc's crc32 and
	/// pcrc32 fields carry. A new object is ready without Init.
	/// </summary>
	public sealed class CRC32
	{
		private static readonly uint[] naTable = MakeTable();
		private uint nCRC = 0xffffffff;

		public CRC32( string sUnlockCode )
		{
			if( LicenseValidator.IsValidKey(sUnlockCode) == false )
				LicenseValidator.ShowUnlicensedNotice();
		}

		public void Init()
		{
			this.nCRC = 0xffffffff;
		}

		public void Update( byte nByte )
		{
			this.nCRC = naTable[(this.nCRC ^ nByte) & 0xff] ^ (this.nCRC >> 8);
		}

		/// <summary>
		/// The CRC of the bytes given since Init, its bits kept in an int: "123456789" gives
		/// 0xCBF43926.
		/// </summary>
		public int CalculatedCRC
		{
			get
			{
				return (int)(this.nCRC ^ 0xffffffff);
			}
		}

		private static uint[] MakeTable()
		{
			uint[] naResult = new uint[256];
			for( uint n = 0; n < 256; n++ )
			{
				uint c = n;
				for( int k = 0; k < 8; k++ )
					c = ( (c & 1) != 0 ) ? 0xEDB88320 ^ (c >> 1) : c >> 1;
				naResult[n] = c;
			}
			return naResult;
		}
	}
}
