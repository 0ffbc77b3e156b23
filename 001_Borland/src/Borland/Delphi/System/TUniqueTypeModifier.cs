/*
 * Declares an attribute class with a nested Meta singleton that describes it. Unit.TypeInfo finds
 * such nested Meta types by name and reads their static Instance field.
 */
using System;

namespace Borland.Delphi.System
{
	public class TUniqueTypeModifier : global::System.Attribute
	{
		[global::System.CLSCompliant(false)]
		[global::System.Runtime.InteropServices.ComVisible(false)]
		public class Meta : Borland.Delphi.System.TMetaObject
		{
			static public TUniqueTypeModifier.Meta Instance; public Meta() : base() { FInstanceTypeHandle = typeof(TUniqueTypeModifier).TypeHandle; }

			static Meta()
			{
				Instance = new TUniqueTypeModifier.Meta();
				// Running the outer class constructor also forces the system unit's static setup,
				// which that constructor triggers.
				global::System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.TUniqueTypeModifier).TypeHandle);
			}

		/// <summary>
		/// Returns a new attribute on every call.
		/// </summary>
		public virtual object CreateInstance() { return new TUniqueTypeModifier(); }
		}

		static TUniqueTypeModifier()
		{
			global::System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Borland.Delphi.System.Unit).TypeHandle);
		}

		public
		TUniqueTypeModifier()
		{
		}
	}
}
