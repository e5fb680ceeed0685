/*
 * License provider that rejects every key, so GetLicense hands back whatever the base provider
 * gives, license or null.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;

namespace DrasaRel.CryptographyLib
{
	public class DrasaRelLicenseProvider : LicFileLicenseProvider
	{
		protected override bool IsKeyValid(string key, Type type)
		{
			// Returns false for any key and any type.
			return false;
		}
		
		public override License GetLicense(LicenseContext context, Type type, object instance, bool allowException)
		{
			License lic = base.GetLicense(context, type, instance, allowException);

			if (lic != null)return lic;
			return null;
		}
	}
}
