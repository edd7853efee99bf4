// Stand-in for NEIntUpdate.exe, the product's updater, which is not part of this source. The update
// server it would ask cannot be reached, so it says so and ends.
using System.Windows.Forms;

class NEIntUpdate
{
	static void Main()
	{
		MessageBox.Show("No update server can be reached.", "Update");
	}
}
