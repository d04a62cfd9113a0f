/*
 * Carries a primary and a secondary rotary solution, each a solution type plus two angles, in
 * sequential native layout.
 */
using System.Runtime.InteropServices;

namespace Esprit
{
	[StructLayout(LayoutKind.Sequential, Pack = 8)]
	public struct RotaryAngleSolutions
	{
		// Fields
		public espRotarySolutionType PrimaryType;

		public double PrimaryAngle1;

		public double PrimaryAngle2;

		public espRotarySolutionType SecondaryType;

		public double SecondaryAngle1;

		public double SecondaryAngle2;
	}
}
