/*
 * Holds a running key and the hash routine that adds to it; the form resets key before hashing.
 */
using System;
using System.Windows.Forms;

namespace WinForm
{
	#region Module WinForm

	public class Unit
	{
		public static uint key;
		/// <summary>
		/// h starts at zero on each call and carries from one character to the next. Each new h is
		/// added to key with wrapping arithmetic, and empty text leaves key unchanged.
		/// </summary>
		internal static void hash(string text)
		{
			unchecked
			{
				uint id;
				
				uint h = 0;
				uint len = (uint)text.Length;
				uint i = 1;
				
				if (len >= i)
				{
					// Raising len by one lets the loop, with i starting at 1, stop right after the
					// last character.
					len++;
					
					do
					{
						id = text[(int)i-1];
						h += id;
						h += 0x328073F;
						
						id += 0x32D33007;
						id *= 0x9093D55;
						
						h = (h * id) + 0xFE770A5;
						// C# masks a 32-bit shift count to its low five bits.
						h = (h << (int)id) * 0x327F7C3;
						
						key += h;
						i++;
					}
					while (i != len);
				}
			}
		}
		public static void WinForm()
		{
		}
		static Unit()
		{
			System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
			System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Vcl.Windows.Unit).TypeHandle);
			
			Unit.WinForm();
		}	// class initialization
	}

	#endregion
}
