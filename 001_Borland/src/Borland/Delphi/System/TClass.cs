namespace Borland.Delphi.System
{
	/// <summary>
	/// A class reference, implemented by TMetaObject.
	/// </summary>
	public class TClass : Borland.Delphi.System.TUniqueTypeModifier {
		public static global::System.Type GetImplType() { return typeof(TMetaObject); }
		public TClass()
		{
		}
	}

	/// <summary>
	/// Marks a parameter as standing for the aliased type.
	/// </summary>
	public class TAliasTypeAttribute : global::System.Attribute
	{
		public readonly global::System.Type AliasType;

		public TAliasTypeAttribute(global::System.Type AType)
		{
			AliasType = AType;
		}
	}
}
