/*
 * Turns five configurable card parts into a compact, centered card layout and persists their
 * settings to XML. The main value, sub value, bottom value, delta indicator and sparkline are
 * fields set up at construction and exposed read-only, so designers edit their contents rather
 * than replace them. GetLayout reads each part's Visible, ValueType and DimensionIndex and emits
 * rows in a fixed order. SaveToXml and LoadFromXml call the base first and then handle each part
 * under its own element name. Width defaults of 100 and 150 are supplied to the base through
 * overrides.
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
	public class CardLightweightLayoutTemplate : CardLayoutTemplate {
		/// <summary>
		/// SaveToXml and LoadFromXml both use these names, so changing one changes what is written
		/// and what is looked for in the same way.
		/// </summary>
		const string xmlMainValue = "MainValue";
		const string xmlSubValue = "SubValue";
		const string xmlBottomValue = "BottomValue";
		const string xmlDeltaIndicator = "DeltaIndicator";
		const string xmlSparkline = "Sparkline";
		/// <summary>
		/// Returned by ClassName.
		/// </summary>
		const string Name = "CardLightweightLayoutTemplate";

		/// <summary>
		/// Fed to the base through DefaultMinimumWidth and DefaultMaximumWidth.
		/// </summary>
		const int DefaultMinWidth = 100;
		const int DefaultMaxWidth = 150;

		[DevExpressDashboardCoreLocalizedDescription("CardLightweightLayoutTemplateMainValue")]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public CardLayoutTemplateDataElement MainValue { get { return mainValue; } }

		[DevExpressDashboardCoreLocalizedDescription("CardLightweightLayoutTemplateSubValue")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement SubValue { get { return subValue; } }

		[DevExpressDashboardCoreLocalizedDescription("CardLightweightLayoutTemplateBottomValue")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateDataElement BottomValue { get { return bottomValue; } }

		[DevExpressDashboardCoreLocalizedDescription("CardLightweightLayoutTemplateDeltaIndicator")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateElement DeltaIndicator { get { return deltaIndicator; } }

		[DevExpressDashboardCoreLocalizedDescription("CardLightweightLayoutTemplateSparkline")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[TypeConverter("DevExpress.DashboardWin.Design.DisplayNameObjectConverter, " + AssemblyInfo.SRAssemblyDashboardWinDesign)]
		public CardLayoutTemplateElement Sparkline { get { return sparkline; } }

		/// <summary>
		/// The main value starts as the actual value, the sub value as the title and the bottom
		/// value as the subtitle; the delta indicator and the sparkline start hidden.
		/// </summary>
		CardLayoutTemplateDataElement mainValue = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.ActualValue };
		CardLayoutTemplateDataElement subValue = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.Title };
		CardLayoutTemplateDataElement bottomValue = new CardLayoutTemplateDataElement() { ValueType = CardRowDataElementType.Subtitle };
		CardLayoutTemplateElement deltaIndicator = new CardLayoutTemplateElement() { Visible = false };
		CardLayoutTemplateElement sparkline = new CardLayoutTemplateElement() { Visible = false };

		/// <summary>
		/// Every part gets this template as its Context so it can refer back to its owner.
		/// </summary>
		public CardLightweightLayoutTemplate() {
			mainValue.Context = this;
			subValue.Context = this;
			bottomValue.Context = this;
			deltaIndicator.Context = this;
			sparkline.Context = this;
		}
		/// <summary>
		/// Builds a new CardLayout on each call from the current part settings. The main, sub and
		/// bottom rows are always added, even when a hidden part leaves a row empty, so the row
		/// count is three or, with the sparkline, four. For example, with the delta indicator shown
		/// and the sparkline hidden, the main row holds the value element followed by the indicator
		/// and the layout has three rows.
		/// </summary>
		public override CardLayout GetLayout() {
			CardLayout layout = new CardLayout();

			CardRow mainRow = new CardRow();
			mainRow.VerticalAlignment = CardVerticalAlignment.Center;
			if(mainValue.Visible) {
				CardRowDataElement mainValueElement = new CardRowDataElement();
				mainValueElement.HorizontalAlignment = CardHorizontalAlignment.Center;
				mainValueElement.DimensionIndex = mainValue.DimensionIndex;
				mainValueElement.ValueType = mainValue.ValueType;
				mainValueElement.FontSize = 16;
				// Delta-variation value types are drawn green; any other type is black here but
				// gray in the smaller rows.
				mainValueElement.PredefinedForeColor = mainValue.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Black;

				mainRow.Elements.Add(mainValueElement);
			}

			// The indicator shares the main row and follows the main value, so both are centered
			// together.
			if(deltaIndicator.Visible) {
				CardRowIndicatorElement deltaIndicatorElement = new CardRowIndicatorElement();
				deltaIndicatorElement.HorizontalAlignment = CardHorizontalAlignment.Center;

				mainRow.Elements.Add(deltaIndicatorElement);
			}

			CardRow subRow = new CardRow();
			subRow.VerticalAlignment = CardVerticalAlignment.Center;
			// Only the sub row sets Indent, explicitly to zero.
			subRow.Indent = 0;
			if(subValue.Visible) {
				CardRowDataElement subValueElement = new CardRowDataElement();
				subValueElement.HorizontalAlignment = CardHorizontalAlignment.Center;
				subValueElement.ValueType = subValue.ValueType;
				subValueElement.DimensionIndex = subValue.DimensionIndex;
				subValueElement.FontSize = 9;
				subValueElement.PredefinedForeColor = subValue.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Gray;

				subRow.Elements.Add(subValueElement);
			}

			CardRow bottomRow = new CardRow();
			bottomRow.VerticalAlignment = CardVerticalAlignment.Center;
			if(bottomValue.Visible) {
				CardRowDataElement bottomValueElement = new CardRowDataElement();
				bottomValueElement.HorizontalAlignment = CardHorizontalAlignment.Center;
				bottomValueElement.DimensionIndex = bottomValue.DimensionIndex;
				bottomValueElement.ValueType = bottomValue.ValueType;
				bottomValueElement.FontSize = 9;
				bottomValueElement.PredefinedForeColor = bottomValue.ValueType.IsDeltaVariation() ? CardPredefinedColor.Green : CardPredefinedColor.Gray;

				bottomRow.Elements.Add(bottomValueElement);
			}

			// The order in this array is the top-to-bottom order of the card.
			layout.Rows.AddRange(new CardRowBase[] { mainRow, subRow, bottomRow });

			// Added last, so the sparkline always sits below the three text rows.
			if(sparkline.Visible) {
				CardSparklineRow sparklineRow = new CardSparklineRow();
				sparklineRow.VerticalAlignment = CardVerticalAlignment.Center;
				layout.Rows.Add(sparklineRow);
			}

			return layout;
		}
		/// <summary>
		/// Returns a freshly constructed template with default part settings; nothing is copied
		/// from this instance.
		/// </summary>
		internal protected override CardLayoutTemplate CreateInstance() {
			return new CardLightweightLayoutTemplate();
		}
		internal protected override CardLayoutTemplateType Type { get { return CardLayoutTemplateType.Lightweight; } }

		/// <summary>
		/// The base writes its own data first; each part then writes under its own name, in the
		/// same order LoadFromXml reads them.
		/// </summary>
		internal protected override void SaveToXml(XElement element) {
			base.SaveToXml(element);
			mainValue.SaveToXml(element, xmlMainValue);
			subValue.SaveToXml(element, xmlSubValue);
			bottomValue.SaveToXml(element, xmlBottomValue);
			deltaIndicator.SaveToXml(element, xmlDeltaIndicator);
			sparkline.SaveToXml(element, xmlSparkline);
		}
		/// <summary>
		/// Mirrors SaveToXml, reading the base first and then each part by the same element name.
		/// </summary>
		internal protected override void LoadFromXml(XElement element) {
			base.LoadFromXml(element);
			mainValue.LoadFromXml(element, xmlMainValue);
			subValue.LoadFromXml(element, xmlSubValue);
			bottomValue.LoadFromXml(element, xmlBottomValue);
			deltaIndicator.LoadFromXml(element, xmlDeltaIndicator);
			sparkline.LoadFromXml(element, xmlSparkline);
		}

		/// <summary>
		/// These overrides give this template a fixed width range of 100 to 150.
		/// </summary>
		protected override int DefaultMinimumWidth { get { return DefaultMinWidth; } }
		protected override int? DefaultMaximumWidth { get { return DefaultMaxWidth; } }
		protected override string ClassName { get { return Name; } }
	}
}
