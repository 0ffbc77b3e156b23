/*
 * Callback shapes held by the system unit: one takes an instance, one takes nothing.
 */
namespace Borland.Delphi.System
{
	public delegate void TVCLFreeNotify(object AInstance);

	public delegate void _FinalizeHandler();
}
