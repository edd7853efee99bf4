// Stand-in for Xheo.Licensing, a commercial licence library whose keys and licence server cannot
// be had. Its provider grants no licence, so LicenseManager.Validate always throws LicenseException.
using System;
using System.ComponentModel;

namespace Xheo.Licensing
{
	public class ExtendedLicenseProvider : LicenseProvider
	{
		public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions)
		{
			return null;
		}
	}

	public abstract class ExtendedLicense : License
	{
	}
}
