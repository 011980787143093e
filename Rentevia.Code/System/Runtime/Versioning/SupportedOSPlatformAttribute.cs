/*
 * Lets code carry SupportedOSPlatform annotations and still compile. Conditional("NEVER") drops
 * each use unless NEVER is defined, and the constructor ignores platformName, so no platform data
 * is kept.
 */
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;

namespace System.Runtime.Versioning
{
	[Conditional("NEVER"), AttributeUsage(AttributeTargets.Assembly | AttributeTargets.Class | AttributeTargets.Constructor | AttributeTargets.Event | AttributeTargets.Method | AttributeTargets.Module | AttributeTargets.Property | AttributeTargets.Struct, AllowMultiple = true, Inherited = false)]
	internal sealed class SupportedOSPlatformAttribute : global::System.Attribute {
		public SupportedOSPlatformAttribute(string platformName) {}
	}
}
