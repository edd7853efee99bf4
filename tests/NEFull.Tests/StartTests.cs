/*
 * Checks that building the main window throws LicenseException and that the private Main then
 * returns without throwing.
 */
using System.ComponentModel;
using System.Reflection;
using Xunit;

namespace NEFull.Tests
{
	public class StartTests
	{
		[Fact]
		public void TheRefusedLicenceStopsTheWindowAndMainEndsQuietly()
		{
			Assert.Throws<LicenseException>(() => new frmMain());
			typeof(frmMain).GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
		}
	}
}
