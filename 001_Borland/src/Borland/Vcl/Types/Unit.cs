/*
 * Provides a shared all-zero rectangle and makes sure the system unit is initialized before this
 * unit's initialization hook runs.
 */
#pragma warning disable 1030


namespace Borland.Vcl.Types
{
	#pragma warning restore 1030

	using Borland.Delphi;
	using Borland.Vcl.Windows;

	#region Module Unit

	public class Unit
	{
		public static TRect EmptyRect;
	   
		public static void _Initialization()
		{
		}
		static Unit()
		{
			// A static struct field already starts zeroed, so these assignments only make the
			// values explicit.
			EmptyRect.Left = 0;
			EmptyRect.Right = 0;
			EmptyRect.Top = 0;
			EmptyRect.Bottom = 0;

			System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			
			Borland.Vcl.Types.Unit._Initialization();
		}	// class initialization 
	}

	#endregion
}
