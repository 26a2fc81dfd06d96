using System;
using System.Xml.Linq;

namespace DevExpress.DashboardCommon {
	/// <summary>
	/// A slot of a card layout template that can be shown or hidden (the change arrow, the chart).
	/// </summary>
	public class CardLayoutTemplateElement {
		const string xmlVisible = "Visible";

		public bool Visible { get; set; } = true;
		/// <summary>
		/// The template that owns this element.
		/// </summary>
		public CardLayoutTemplate Context { get; set; }

		/// <summary>
		/// Writes this element's settings as a child of parent under the given name.
		/// </summary>
		internal void SaveToXml(XElement parent, string name) {
			XElement element = new XElement(name);
			WriteSettings(element);
			parent.Add(element);
		}
		/// <summary>
		/// Reads the child of parent written under the given name; without it the settings stay.
		/// </summary>
		internal void LoadFromXml(XElement parent, string name) {
			XElement element = parent.Element(name);
			if(element != null)
				ReadSettings(element);
		}
		internal virtual void WriteSettings(XElement element) {
			element.SetAttributeValue(xmlVisible, Visible);
		}
		internal virtual void ReadSettings(XElement element) {
			Visible = (bool?)element.Attribute(xmlVisible) ?? Visible;
		}
	}

	/// <summary>
	/// A text slot: which value it shows and, for dimension values, which dimension.
	/// </summary>
	public class CardLayoutTemplateDataElement : CardLayoutTemplateElement {
		const string xmlValueType = "ValueType";
		const string xmlDimensionIndex = "DimensionIndex";

		public CardRowDataElementType ValueType { get; set; }
		public int DimensionIndex { get; set; }

		internal override void WriteSettings(XElement element) {
			base.WriteSettings(element);
			element.SetAttributeValue(xmlValueType, ValueType);
			element.SetAttributeValue(xmlDimensionIndex, DimensionIndex);
		}
		internal override void ReadSettings(XElement element) {
			base.ReadSettings(element);
			XAttribute valueType = element.Attribute(xmlValueType);
			if(valueType != null)
				ValueType = (CardRowDataElementType)Enum.Parse(typeof(CardRowDataElementType), valueType.Value);
			DimensionIndex = (int?)element.Attribute(xmlDimensionIndex) ?? DimensionIndex;
		}
	}
}
