/*
 * Contract for finding a named member of a class described by a meta-object.
 */
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Borland.Delphi.System
{
	public interface IProxySystemSupport
	{
		bool GetMethodAddress([TAliasType(typeof(TClass))] TMetaObject AClass, [In] string AName, out MemberInfo ACode);
	}
}
