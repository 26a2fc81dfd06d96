using System.Collections.Generic;

namespace DevExpress.DashboardCommon {
	/// <summary>
	/// What a template lays out for a card: its rows from top to bottom.
	/// </summary>
	public class CardLayout {
		public List<CardRowBase> Rows { get; } = new List<CardRowBase>();
	}

	public abstract class CardRowBase {
		public CardVerticalAlignment VerticalAlignment { get; set; }
	}

	/// <summary>
	/// A row of text values and change arrows, drawn left to right.
	/// </summary>
	public class CardRow : CardRowBase {
		/// <summary>
		/// Space in pixels kept on both sides of the row's elements.
		/// </summary>
		public int Indent { get; set; } = 5;
		public List<CardRowElement> Elements { get; } = new List<CardRowElement>();
	}

	/// <summary>
	/// A row holding the card's trend chart.
	/// </summary>
	public class CardSparklineRow : CardRowBase {
	}

	public abstract class CardRowElement {
		public CardHorizontalAlignment HorizontalAlignment { get; set; }
	}

	/// <summary>
	/// A value of the card (see CardRowDataElementType) drawn as text.
	/// </summary>
	public class CardRowDataElement : CardRowElement {
		public CardRowDataElementType ValueType { get; set; }
		public int DimensionIndex { get; set; }
		public int FontSize { get; set; }
		public CardPredefinedColor PredefinedForeColor { get; set; }
	}

	/// <summary>
	/// The arrow that shows which way the value changed.
	/// </summary>
	public class CardRowIndicatorElement : CardRowElement {
	}
}
