/*
 * Callback shape that maps a type and a suggested name to a name.
 */
using System;

namespace Borland.Delphi.System
{
	public delegate String TVCLGetClassName(global::System.Type AType, String ASuggestedName);

}
