using System;
using System.ComponentModel;

namespace DevExpress.DashboardCommon {
	/// <summary>
	/// Describes a template property by the key of its localized description. The localized texts
	/// belong to the designer, which is not here, so the description is the key itself.
	/// </summary>
	[AttributeUsage(AttributeTargets.Property)]
	public sealed class DevExpressDashboardCoreLocalizedDescriptionAttribute : DescriptionAttribute {
		public DevExpressDashboardCoreLocalizedDescriptionAttribute(string key) : base(key) {
		}
	}

	/// <summary>
	/// Names of the assemblies that attributes refer to by name.
	/// </summary>
	static class AssemblyInfo {
		/// <summary>
		/// The designer assembly holding the property-grid converters (not part of this build).
		/// </summary>
		public const string SRAssemblyDashboardWinDesign = "DevExpress.DashboardWin.Design";
	}
}
