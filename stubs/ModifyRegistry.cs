// Stand-in for Utility.ModifyRegistry, a Windows registry helper. NEFull only constructs it.
namespace Utility.ModifyRegistry
{
	public class ModifyRegistry
	{
	}
}
