using System.Runtime.InteropServices;
namespace ScrollBoxXControl1
{
	/// <summary>
	/// Coclass interface: the control's default interface joined with its events, so the control
	/// can be used through one type.
	/// </summary>
	[ComImport, Guid("13EAC495-36CC-11D7-A224-F420CCE10E70"), CoClass(typeof(ScrollBoxXClass))]
	public interface ScrollBoxX : IScrollBoxX, IScrollBoxXEvents_Event
	{
	}
}
