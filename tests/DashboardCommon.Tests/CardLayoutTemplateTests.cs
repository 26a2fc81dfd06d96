/*
 * Checks the rows each template lays out by default and after slots are hidden or shown, which
 * value types turn green, the width limits each template starts with, and that saving to XML and
 * loading into a fresh instance gives an equivalent layout.
 */
using System.Xml.Linq;
using DevExpress.DashboardCommon;
using Xunit;

public class CardLayoutTemplateTests {
	/// <summary>
	/// Casts without checks, so it throws if the row is a chart row or the element at index is an
	/// arrow.
	/// </summary>
	static CardRowDataElement Data(CardRowBase row, int index = 0) {
		return (CardRowDataElement)((CardRow)row).Elements[index];
	}

	[Fact]
	public void StretchedLayoutShowsFiveRowsAndTheChartAndKeepsEmptyRowsForHiddenSlots() {
		var template = new CardStretchedLayoutTemplate();
		var rows = template.GetLayout().Rows;
		// Five text rows and the chart row at the end.
		Assert.Equal(6, rows.Count);
		Assert.Equal(CardVerticalAlignment.Top, rows[0].VerticalAlignment);
		Assert.Equal(CardRowDataElementType.ActualValue, Data(rows[0]).ValueType);
		Assert.Equal(CardHorizontalAlignment.Left, Data(rows[0]).HorizontalAlignment);
		Assert.Equal(CardPredefinedColor.Gray, Data(rows[0]).PredefinedForeColor);
		Assert.IsType<CardRowIndicatorElement>(((CardRow)rows[0]).Elements[1]);
		Assert.Equal(CardRowDataElementType.Title, Data(rows[1]).ValueType);
		Assert.Equal(18, Data(rows[1]).FontSize);
		Assert.Equal(CardPredefinedColor.Black, Data(rows[1]).PredefinedForeColor);
		Assert.Equal(CardRowDataElementType.Subtitle, Data(rows[2]).ValueType);
		Assert.Equal(CardPredefinedColor.Green, Data(rows[3]).PredefinedForeColor);
		Assert.Equal(20, Data(rows[4]).FontSize);
		Assert.Equal(CardVerticalAlignment.Bottom, Assert.IsType<CardSparklineRow>(rows[5]).VerticalAlignment);

		// Hiding slots must leave their rows in place. The arrow stays alone in row 0 and row 1
		// stays empty, and only the hidden chart removes a row, making five.
		template.TopValue.Visible = false;
		template.MainValue.Visible = false;
		template.Sparkline.Visible = false;
		rows = template.GetLayout().Rows;
		Assert.Equal(5, rows.Count);
		Assert.IsType<CardRowIndicatorElement>(Assert.Single(((CardRow)rows[0]).Elements));
		Assert.Empty(((CardRow)rows[1]).Elements);
		Assert.Equal(CardRowDataElementType.Subtitle, Data(rows[2]).ValueType);
	}

	[Fact]
	public void LightweightLayoutShowsThreeTextRowsAndAddsArrowAndChartWhenShown() {
		var template = new CardLightweightLayoutTemplate();
		var rows = template.GetLayout().Rows;
		// Three rows, because the arrow and the chart start hidden.
		Assert.Equal(3, rows.Count);
		Assert.Equal(CardRowDataElementType.ActualValue, Assert.IsType<CardRowDataElement>(Assert.Single(((CardRow)rows[0]).Elements)).ValueType);
		Assert.Equal(16, Data(rows[0]).FontSize);
		Assert.Equal(CardRowDataElementType.Title, Data(rows[1]).ValueType);
		Assert.Equal(CardPredefinedColor.Gray, Data(rows[1]).PredefinedForeColor);
		// The sub row alone has indent 0. The bottom row keeps the CardRow default.
		Assert.Equal(0, ((CardRow)rows[1]).Indent);
		Assert.NotEqual(0, ((CardRow)rows[2]).Indent);
		Assert.Equal(CardRowDataElementType.Subtitle, Data(rows[2]).ValueType);

		template.DeltaIndicator.Visible = true;
		template.Sparkline.Visible = true;
		template.SubValue.Visible = false;
		template.BottomValue.DimensionIndex = 2;
		rows = template.GetLayout().Rows;
		// The chart adds a fourth row, while the hidden sub value leaves row 1 empty rather than
		// removing it.
		Assert.Equal(4, rows.Count);
		Assert.IsType<CardRowIndicatorElement>(((CardRow)rows[0]).Elements[1]);
		Assert.Empty(((CardRow)rows[1]).Elements);
		Assert.Equal(2, Data(rows[2]).DimensionIndex);
		Assert.Equal(CardVerticalAlignment.Center, Assert.IsType<CardSparklineRow>(rows[3]).VerticalAlignment);
	}

	[Fact]
	public void OnlyDeltaVariationsAreDrawnGreen() {
		var stretched = new CardStretchedLayoutTemplate();
		stretched.TopValue.ValueType = CardRowDataElementType.PercentVariation;
		stretched.MainValue.ValueType = CardRowDataElementType.AbsoluteVariation;
		stretched.BottomValue1.ValueType = CardRowDataElementType.ActualValue;
		var rows = stretched.GetLayout().Rows;
		Assert.Equal(CardPredefinedColor.Green, Data(rows[0]).PredefinedForeColor);
		Assert.Equal(CardPredefinedColor.Green, Data(rows[1]).PredefinedForeColor);
		// An actual value in the bottom row stays black, so green comes only from the value type.
		Assert.Equal(CardPredefinedColor.Black, Data(rows[3]).PredefinedForeColor);

		var lightweight = new CardLightweightLayoutTemplate();
		lightweight.BottomValue.ValueType = CardRowDataElementType.AbsoluteVariation;
		Assert.Equal(CardPredefinedColor.Green, Data(lightweight.GetLayout().Rows[2]).PredefinedForeColor);
	}

	[Fact]
	public void TemplateSavedToXmlLaysOutTheSameWhenLoadedIntoAFreshOne() {
		var stretched = new CardStretchedLayoutTemplate();
		stretched.TopValue.Visible = false;
		stretched.SubValue.ValueType = CardRowDataElementType.PercentVariation;
		stretched.BottomValue2.DimensionIndex = 1;
		stretched.Sparkline.Visible = false;
		var lightweight = new CardLightweightLayoutTemplate();
		lightweight.MainValue.ValueType = CardRowDataElementType.Title;
		lightweight.Sparkline.Visible = true;
		// SetAttributeValue with null drops the attribute, so on load MaximumWidth reads as null
		// and not as the default of 150.
		lightweight.MaximumWidth = null;

		foreach(CardLayoutTemplate template in new CardLayoutTemplate[] { stretched, lightweight }) {
			var xml = new XElement("CardLayoutTemplate");
			template.SaveToXml(xml);
			CardLayoutTemplate fresh = template.CreateInstance();
			// The fresh instance must differ first, so the later match proves the settings came
			// from the XML and not from defaults.
			Assert.NotEqual(template.GetLayout().Rows.Count, fresh.GetLayout().Rows.Count);
			fresh.LoadFromXml(XElement.Parse(xml.ToString()));
			// With strict set to true, the two layouts are compared property by property through
			// every row and element.
			Assert.Equivalent(template.GetLayout(), fresh.GetLayout(), true);
			Assert.Equal(template.MinimumWidth, fresh.MinimumWidth);
			Assert.Equal(template.MaximumWidth, fresh.MaximumWidth);
		}
	}

	[Fact]
	public void LightweightHasItsOwnWidthLimitsAndStretchedKeepsTheBaseOnes() {
		var lightweight = new CardLightweightLayoutTemplate();
		var stretched = new CardStretchedLayoutTemplate();
		Assert.Equal(100, lightweight.MinimumWidth);
		// These are the lightweight template's own defaults of 100 and 150, while the stretched
		// template keeps the base defaults of 200 and no upper limit.
		Assert.Equal(150, lightweight.MaximumWidth);
		Assert.Equal(200, stretched.MinimumWidth);
		Assert.Null(stretched.MaximumWidth);
		Assert.Equal("CardLightweightLayoutTemplate", lightweight.ToString());
		Assert.Equal(CardLayoutTemplateType.Stretched, stretched.Type);
	}
}
