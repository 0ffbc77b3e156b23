/*
 * Exposes the Win32 MessageBoxA function and orders static setup so that the system and types
 * units initialize first.
 */
#pragma warning disable 1030


namespace Borland.Vcl.Windows
{
	#pragma warning restore 1030

	using Borland.Delphi;
	using Borland.Vcl.Types;

	#region Module Unit

	public class Unit
	{
		/// <summary>
		/// Strings are marshaled as ANSI for the A variant. The result is the id of the button
		/// pressed, and SetLastError lets callers read the Win32 error after a failure.
		/// </summary>
		[System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint = "MessageBoxA", CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true)]
		public static extern int MessageBoxA([HWND]uint hWnd, string lpText, string lpCaption, uint uType);
		public static void _Initialization()
		{
		}
		static Unit()
		{
			System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Vcl.Types.Unit).TypeHandle);
			
			Borland.Vcl.Windows.Unit._Initialization();
		}	// class initialization 
	}
	
	#endregion
}
