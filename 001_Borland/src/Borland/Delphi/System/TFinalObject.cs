using System;

namespace Borland.Delphi.System
{
	/// <summary>
	/// Made once at start-up; at process exit it calls Unit.OnProcessExit.
	/// </summary>
	public class TFinalObject
	{
		public TFinalObject()
		{
			AppDomain.CurrentDomain.ProcessExit += delegate
			{
				if (Unit.OnProcessExit != null)
					Unit.OnProcessExit();
			};
		}
	}
}
