using System;

namespace Borland.Delphi.System
{
	/// <summary>
	/// Meta class of a type: holds the handle of the type it describes.
	/// </summary>
	public class TMetaObject
	{
		protected RuntimeTypeHandle FInstanceTypeHandle;

		public TMetaObject()
		{
		}

		public TMetaObject(RuntimeTypeHandle ATypeHandle)
		{
			FInstanceTypeHandle = ATypeHandle;
		}

		public void SetInstanceType(RuntimeTypeHandle ATypeHandle)
		{
			FInstanceTypeHandle = ATypeHandle;
		}
	}
}
