/*
 * A type marker whose GetImplType reports uint as the type it stands for.
 */
namespace Borland.Vcl.Windows
{
	public class HWND : Borland.Delphi.System.TUniqueTypeModifier {
		public static System.Type GetImplType() { return typeof(uint); }
		public HWND()
		{
		}
	}
}
