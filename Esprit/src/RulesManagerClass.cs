/*
 * Hands an expression string to the native rules manager and returns its result.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, Guid("A04D5C53-7574-4860-B5C5-BE897A201556"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
	public class RulesManagerClass : IRulesManager, RulesManager
	{
		/// <summary>
		/// The result arrives as a VARIANT mapped to object, so callers check its runtime type
		/// before use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Evaluate([In, MarshalAs(UnmanagedType.BStr)] string str);
	}
}
