using System.Xml.Linq;

namespace DevExpress.DashboardCommon {
	/// <summary>
	/// Base of the card layout templates. A template turns its element settings into a CardLayout
	/// and holds the card's width limits, which start at the template's default limits.
	/// </summary>
	public abstract class CardLayoutTemplate {
		const string xmlMinimumWidth = "MinimumWidth";
		const string xmlMaximumWidth = "MaximumWidth";

		protected CardLayoutTemplate() {
			MinimumWidth = DefaultMinimumWidth;
			MaximumWidth = DefaultMaximumWidth;
		}

		public int MinimumWidth { get; set; }
		/// <summary>
		/// Null means no upper limit.
		/// </summary>
		public int? MaximumWidth { get; set; }

		public abstract CardLayout GetLayout();
		internal protected abstract CardLayoutTemplate CreateInstance();
		internal protected abstract CardLayoutTemplateType Type { get; }
		protected abstract string ClassName { get; }

		protected virtual int DefaultMinimumWidth { get { return 200; } }
		protected virtual int? DefaultMaximumWidth { get { return null; } }

		/// <summary>
		/// Writes the base settings (the width limits) as attributes of the template's element.
		/// </summary>
		internal protected virtual void SaveToXml(XElement element) {
			element.SetAttributeValue(xmlMinimumWidth, MinimumWidth);
			element.SetAttributeValue(xmlMaximumWidth, MaximumWidth);
		}
		internal protected virtual void LoadFromXml(XElement element) {
			MinimumWidth = (int?)element.Attribute(xmlMinimumWidth) ?? DefaultMinimumWidth;
			MaximumWidth = (int?)element.Attribute(xmlMaximumWidth);
		}

		public override string ToString() {
			return ClassName;
		}
	}
}
