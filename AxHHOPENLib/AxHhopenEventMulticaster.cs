/*
 * Implements _DHhopenEvents and keeps the AxHhopen given to its constructor in a private field.
 */
using System.Runtime.InteropServices;
using HHOPENLib;

namespace AxHHOPENLib
{
    /// <summary>
    /// COM sees only the implemented interfaces; no class interface is generated.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
	public class AxHhopenEventMulticaster : _DHhopenEvents
	{
        public AxHhopenEventMulticaster(AxHhopen parent) : base()
		{
			this.parent = parent;
		}
		private AxHhopen parent;
	}
}
