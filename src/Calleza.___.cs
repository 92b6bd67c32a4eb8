/*
 * Defines a four-value mode enum whose default, zero value is None.
 */
using Microsoft.VisualBasic;
using System.Runtime.CompilerServices;

namespace Calleza
{
	public enum Mode
	{
		None,
		Primary,
		Secondary,
		Tertiary
	}
}
