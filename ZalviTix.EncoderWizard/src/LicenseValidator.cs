/*
 * Checks an unlock code against two 30-character layouts. Each layout is made of fixed text fields
 * and numeric fields that must be exact multiples of set divisors. When a non-empty code fails
 * both, the caller is delayed. ShowUnlicensedNotice is what the coding classes call after a failed
 * check; it shows a dialog, or sleeps when the dialog cannot be shown.
 */
using System;
using System.Threading;
using ZalviTix.EncoderWizard;

namespace ZalviTix.EncoderWizard
{
	class LicenseValidator
	{
		/// <summary>
		/// Private constructor: the class is used only through its static members.
		/// </summary>
		private LicenseValidator(){}

		public static bool IsValidKey( string sUnlockCode )
		{
			string sKey = sUnlockCode;
			bool bReturn = false;
			int nTemp = 0;

			// Fields are read by Substring position, and characters 7 and 11 are never compared. A
			// non-numeric field makes int.Parse throw, and the empty catch leaves bReturn false.
			if( sKey.Length == 30 )
			{
				try
				{
					if( sKey.Substring( 0, 7 ).CompareTo("ENCODER") == 0 )
					{
						if( sKey.Substring( 8, 3 ).CompareTo( "NET" ) == 0 )
						{
							if( sKey.Substring( 12, 4 ).CompareTo( "0301" ) == 0 )
							{
								nTemp = int.Parse( sKey.Substring( 16, 4 ) );
								if( nTemp % 113 == 0 )
								{
									nTemp = int.Parse( sKey.Substring( 20, 4 ) );
									if( nTemp % 71 == 0 )
									{
										nTemp = int.Parse( sKey.Substring( 24, 6 ) );
										if( nTemp % 719 == 0 )
										{
											bReturn = true;
										}
									}
								}
							}
						}
					}
				}
				catch( System.Exception )
				{
				}
			}
			if( bReturn )
				return bReturn;

			// The second layout is tried only after the first one fails.
			bReturn = IsValidAlternateKey( sUnlockCode );

			if( bReturn )
				return bReturn;

			// If it got this far, it has a key and it is due an unlicensed curse
			if( sKey.Length > 0 && !bReturn )
				Thread.Sleep( 2000 );

			// A non-empty code that fails both layouts gets here only after the two-second sleep
			// above.
			return bReturn;
		}

		private static bool IsValidAlternateKey( string sUnlockCode )
		{
			string sKey = sUnlockCode;
			bool bReturn = false;
			int nTemp = 0;
			
			if( sKey.Length == 30 )
			{
				try
				{
					if( sKey.Substring( 0, 7 ).CompareTo("HTPWSSL") == 0 )
					{
						if( sKey.Substring( 8, 4 ).CompareTo( "0301" ) == 0 )
						{
							nTemp = int.Parse( sKey.Substring( 12, 4 ) );
							if( nTemp % 319 == 0 )
							{
								nTemp = int.Parse( sKey.Substring( 16, 4 ) );
								if( nTemp % 171 == 0 )
								{
									nTemp = int.Parse( sKey.Substring( 20, 6 ) );
									if( nTemp % 917 == 0 )
									{
										bReturn = true;
									}
								}
							}
						}
					}
				}
				catch( System.Exception )
				{
				}
			}
			return bReturn;
		}


		static int nDialogFailures = 0;
		/// <summary>
		/// Any exception from the UIPermission demand or the dialog is swallowed. Instead the
		/// thread sleeps 5 s times (10 + failures), so the first failure waits 55 s. Each later
		/// failure waits 5 s longer, because the static count lasts for the process lifetime.
		/// </summary>
		public static void ShowUnlicensedNotice()
		{
			UnlicensedEncoderDlg oUnLicDlg = new UnlicensedEncoderDlg();
			System.Security.Permissions.UIPermission uiCheck = new System.Security.Permissions.UIPermission(
				System.Security.Permissions.UIPermissionWindow.AllWindows
				);
			try
			{
				uiCheck.Demand();
				oUnLicDlg.ShowDialog();
			}
			catch( System.Exception )
			{
				int nTemp = 0;
				nDialogFailures++;
				for( nTemp = 0; nTemp < (10 + nDialogFailures); nTemp++ )
					Thread.Sleep( 5000 );
			}
		}
	}
}
