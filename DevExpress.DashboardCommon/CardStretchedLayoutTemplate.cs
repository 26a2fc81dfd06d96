/*
 * Turns seven configurable card parts into a card layout spread over the full card height, and
 * persists their settings to XML. The parts are the top value, main value, sub value, two bottom
 * values, delta indicator and sparkline. They are created with default value types, linked to this
 * template through Context, and exposed read-only. GetLayout reads each part's Visible, ValueType
 * and DimensionIndex and places it in one of five fixed rows, with the top row anchored at the top
 * and the bottom rows anchored at the bottom. SaveToXml and LoadFromXml handle the base first and
 * then each part under its own element name.
 */
using System.Xml.Linq;
using System.ComponentModel;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.DashboardCommon.Native;
using DevExpress.DashboardCommon.DataProxy;
using DevExpress.DashboardCommon.ViewModel;
using System.Drawing.Design;
using System.Collections.Generic;
using DevExpress.DashboardCommon.Printing;
using DevExpress.Dashboard.Printing;
using System;

namespace DevExpress.DashboardCommon {
	public class CardStretchedLayoutTemplate : CardLayoutTemplate {
		/// <summary>
		/// SaveToXml and LoadFromXml share these names, so a change here affects writing and
		/// reading alike.
		/// </summary>
		const string xmlTopValue = "TopValue";
		const string xmlMainValue = "MainValue";
		const string xmlSubValue = "SubValue";
		const string xmlBottomValue1 = "BottomValue1";
		const string xmlBottomValue2 = "BottomValue2";
		const string xmlDeltaIndicator = "DeltaIndicator";
		const string xmlSparkline = "Sparkline";
		/// <summary>
		/// Returned by ClassName.
		/// </summary>
		const string Name = "CardStretchedLayoutTemplate";

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateTopValue")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement TopValue { get { return topValue; } }

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateMainValue")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement MainValue { get { return mainValue; } }

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateSubValue")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement SubValue { get { return subValue; } }

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateBottomValue1")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement BottomValue1 { get { return bottomValue1; } }

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateBottomValue2")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement BottomValue2 { get { return bottomValue2; } }

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateDeltaIndicator")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateElement DeltaIndicator { get { return deltaIndicator; } }

		[DevExpressDashboardCoreLocalizedDescription("CardStretchedLayoutTemplateSparkline")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateElement Sparkline { get { return sparkline; } }

		/// <summary>
		/// Defaults: the top value shows the actual value, the main value the title, the sub value
		/// the subtitle, and the two bottom values the percent and absolute variation. The delta
		/// indicator and sparkline keep the element's own default visibility, unlike the
		/// lightweight template, which hides them.
		/// </summary>
		CardLayoutTemplateDataElement topValue = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.ActualValue };
		CardLayoutTemplateDataElement mainValue = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.Title };
		CardLayoutTemplateDataElement subValue = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.Subtitle };
		CardLayoutTemplateDataElement bottomValue1 = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.PercentVariation };
		CardLayoutTemplateDataElement bottomValue2 = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.AbsoluteVariation };
		CardLayoutTemplateElement deltaIndicator = new CardLayoutTemplateElement();
		CardLayoutTemplateElement sparkline = new CardLayoutTemplateElement();

		/// <summary>
		/// Each part needs this template as its Context; a part added later must be linked here as
		/// well.
		/// </summary>
		public CardStretchedLayoutTemplate() {
			mainValue.Context = this;
			subValue.Context = this;
			topValue.Context = this;
			bottomValue1.Context = this;
			bottomValue2.Context = this;
			deltaIndicator.Context = this;
			sparkline.Context = this;
		}

		/// <summary>
		/// Builds a new layout on each call. The top, main, sub, bottom1 and bottom2 rows are
		/// always added in that order, even when empty, so the card has five rows, or six with the
		/// sparkline. Within the top row the value is left-aligned and the indicator right-aligned,
		/// so both can share the line. The bottom values are right-aligned in bottom-anchored rows.
		/// </summary>
		public override CardLayout GetLayout() {
			CardLayout layout = new CardLayout();

			CardRow topRow = new CardRow();
			topRow.VerticalAlignment = CardVerticalAlignment.Top;

			// The public property getters used here return the same field instances that the
			// constructor linked and that the XML methods persist.
			if(TopValue.Visible) {
				CardRowDataElement topValueElement = new CardRowDataElement();
				topValueElement.HorizontalAlignment = CardHorizontalAlignment.Left;
				topValueElement.ValueType = TopValue.ValueType;
				topValueElement.DimensionIndex = TopValue.DimensionIndex;
				topValueElement.FontSize = 11;
				// Delta-variation value types are drawn green; otherwise the top value is gray.
				topValueElement.PredefinedForeColor = TopValue.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Gray;

				topRow.Elements.Add(topValueElement);
			}

			// When visible, the indicator is the second element of the top row, after the top
			// value.
			if(deltaIndicator.Visible) {
				CardRowIndicatorElement deltaIndicatorElement = new CardRowIndicatorElement();
				deltaIndicatorElement.HorizontalAlignment = CardHorizontalAlignment.Right;

				topRow.Elements.Add(deltaIndicatorElement);
			}

			CardRow mainRow = new CardRow();
			mainRow.VerticalAlignment = CardVerticalAlignment.Center;
			if(MainValue.Visible) {
				CardRowDataElement mainValueElement = new CardRowDataElement();
				mainValueElement.HorizontalAlignment = CardHorizontalAlignment.Center;
				mainValueElement.DimensionIndex = MainValue.DimensionIndex;
				mainValueElement.ValueType = MainValue.ValueType;
				// The main value uses size 18, larger than the 11 used in the top, sub and first
				// bottom rows; only bottom value 2, at 20, is larger.
				mainValueElement.FontSize = 18;
				mainValueElement.PredefinedForeColor = MainValue.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Black;

				mainRow.Elements.Add(mainValueElement);
			}

			CardRow subRow = new CardRow();
			subRow.VerticalAlignment = CardVerticalAlignment.Center;
			if(SubValue.Visible) {
				CardRowDataElement subValueElement = new CardRowDataElement();
				subValueElement.HorizontalAlignment = CardHorizontalAlignment.Center;
				subValueElement.ValueType = SubValue.ValueType;
				subValueElement.DimensionIndex = SubValue.DimensionIndex;
				subValueElement.FontSize = 11;
				subValueElement.PredefinedForeColor = SubValue.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Gray;

				subRow.Elements.Add(subValueElement);
			}

			CardRow bottom1Row = new CardRow();
			bottom1Row.VerticalAlignment = CardVerticalAlignment.Bottom;
			if(BottomValue1.Visible) {
				CardRowDataElement bottomValueElement1 = new CardRowDataElement();
				// Both bottom values are right-aligned in rows anchored to the bottom of the card.
				bottomValueElement1.HorizontalAlignment = CardHorizontalAlignment.Right;
				bottomValueElement1.ValueType = BottomValue1.ValueType;
				bottomValueElement1.DimensionIndex = BottomValue1.DimensionIndex;
				bottomValueElement1.FontSize = 11;
				// Non-delta types fall back to black here, not gray as in the top and sub rows.
				bottomValueElement1.PredefinedForeColor = BottomValue1.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Black;

				bottom1Row.Elements.Add(bottomValueElement1);
			}

			CardRow bottom2Row = new CardRow();
			bottom2Row.VerticalAlignment = CardVerticalAlignment.Bottom;
			if(BottomValue2.Visible) {
				CardRowDataElement bottomValueElement2 = new CardRowDataElement();
				bottomValueElement2.HorizontalAlignment = CardHorizontalAlignment.Right;
				bottomValueElement2.ValueType = BottomValue2.ValueType;
				bottomValueElement2.DimensionIndex = BottomValue2.DimensionIndex;
				// The largest font in this layout, making the second bottom value the most
				// prominent element.
				bottomValueElement2.FontSize = 20;
				bottomValueElement2.PredefinedForeColor = BottomValue2.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Black;

				bottom2Row.Elements.Add(bottomValueElement2);
			}

			// The array order fixes the top-to-bottom order; hidden parts leave empty rows rather
			// than removing them.
			layout.Rows.AddRange(new CardRowBase[] { topRow, mainRow, subRow, bottom1Row, bottom2Row });

			// Appended after the five text rows and anchored to the bottom, so the sparkline sits
			// beneath both bottom values.
			if(sparkline.Visible) {
				CardSparklineRow sparklineRow = new CardSparklineRow();
				sparklineRow.VerticalAlignment = CardVerticalAlignment.Bottom;
				layout.Rows.Add(sparklineRow);
			}

			return layout;
		}
		/// <summary>
		/// Returns a new template with default part settings, not a copy of this one.
		/// </summary>
		internal protected override CardLayoutTemplate CreateInstance() {
			return new CardStretchedLayoutTemplate();
		}
		/// <summary>
		/// Identifies this template as the stretched kind to the base class.
		/// </summary>
		internal protected override CardLayoutTemplateType Type { get { return CardLayoutTemplateType.Stretched; } }

		/// <summary>
		/// The base writes first, then each part under its own name, in the order LoadFromXml reads
		/// them back.
		/// </summary>
		internal protected override void SaveToXml(XElement element) {
			base.SaveToXml(element);
			topValue.SaveToXml(element, xmlTopValue);
			mainValue.SaveToXml(element, xmlMainValue);
			subValue.SaveToXml(element, xmlSubValue);
			bottomValue1.SaveToXml(element, xmlBottomValue1);
			bottomValue2.SaveToXml(element, xmlBottomValue2);
			deltaIndicator.SaveToXml(element, xmlDeltaIndicator);
			sparkline.SaveToXml(element, xmlSparkline);
		}
		/// <summary>
		/// Mirrors SaveToXml, reading the base first and then each part by the same names.
		/// </summary>
		internal protected override void LoadFromXml(XElement element) {
			base.LoadFromXml(element);
			topValue.LoadFromXml(element, xmlTopValue);
			mainValue.LoadFromXml(element, xmlMainValue);
			subValue.LoadFromXml(element, xmlSubValue);
			bottomValue1.LoadFromXml(element, xmlBottomValue1);
			bottomValue2.LoadFromXml(element, xmlBottomValue2);
			deltaIndicator.LoadFromXml(element, xmlDeltaIndicator);
			sparkline.LoadFromXml(element, xmlSparkline);
		}

		/// <summary>
		/// No width defaults are overridden here, so the base class's DefaultMinimumWidth and
		/// DefaultMaximumWidth apply.
		/// </summary>
		protected override string ClassName { get { return Name; } }
	}
}
