/*
 * Builds two card layout templates with a few slots changed, saves each into an XML element and
 * prints it, then parses that text into a new template of the same kind. For each reloaded
 * template it prints the width limits and one line per laid-out row.
 */
using System;
using System.Linq;
using System.Xml.Linq;
using DevExpress.DashboardCommon;

// Does what the dashboard host does with a card's layout template: sets it up, saves it with the
// dashboard as XML, loads it back into a fresh template and lays the card out from it.
static class Program {
	static void Main() {
		var stretched = new CardStretchedLayoutTemplate();
		stretched.TopValue.Visible = false;
		stretched.MainValue.ValueType = CardRowDataElementType.ActualValue;

		var lightweight = new CardLightweightLayoutTemplate();
		lightweight.DeltaIndicator.Visible = true;
		lightweight.SubValue.ValueType = CardRowDataElementType.PercentVariation;

		foreach(CardLayoutTemplate template in new CardLayoutTemplate[] { stretched, lightweight }) {
			// The Type attribute is only printed. LoadFromXml does not read it, because
			// CreateInstance already picks the kind of template.
			var element = new XElement("LayoutTemplate", new XAttribute("Type", template.Type));
			template.SaveToXml(element);
			string saved = element.ToString();
			Console.WriteLine(saved);

			// The new template starts from defaults, so any changed setting shown afterwards came
			// from the XML.
			CardLayoutTemplate loaded = template.CreateInstance();
			loaded.LoadFromXml(XElement.Parse(saved));
			// A null MaximumWidth prints as "any".
			Console.WriteLine("{0} loaded, width {1} to {2}:", loaded, loaded.MinimumWidth, loaded.MaximumWidth?.ToString() ?? "any");
			foreach(CardRowBase row in loaded.GetLayout().Rows)
				Console.WriteLine("  " + Describe(row));
			Console.WriteLine();
		}
	}

	static string Describe(CardRowBase row) {
		// Any row that is not a CardRow is described as a sparkline row.
		var cardRow = row as CardRow;
		if(cardRow == null)
			return string.Format("sparkline row, {0}", row.VerticalAlignment);
		var elements = cardRow.Elements.Select(e => {
			var data = e as CardRowDataElement;
			// Every element that is not a data element is described as an arrow.
			return data == null ? string.Format("[arrow {0}]", e.HorizontalAlignment)
				: string.Format("[{0} #{1} {2} size {3} {4}]", data.ValueType, data.DimensionIndex, data.HorizontalAlignment, data.FontSize, data.PredefinedForeColor);
		});
		// Rows left empty by hidden slots are still listed, as "(empty)".
		return string.Format("row, {0}, indent {1}: {2}", row.VerticalAlignment, cardRow.Indent, cardRow.Elements.Count == 0 ? "(empty)" : string.Join(" ", elements));
	}
}
