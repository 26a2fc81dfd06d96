namespace DevExpress.DashboardCommon {
	public enum CardVerticalAlignment {
		Top,
		Center,
		Bottom
	}

	public enum CardHorizontalAlignment {
		Left,
		Center,
		Right
	}

	public enum CardPredefinedColor {
		Black,
		Gray,
		Green
	}

	/// <summary>
	/// The value a text element shows: the card's title or subtitle (a dimension value), its actual
	/// value, or the change of the actual value against the target, absolute or in percent.
	/// </summary>
	public enum CardRowDataElementType {
		Title,
		Subtitle,
		ActualValue,
		AbsoluteVariation,
		PercentVariation
	}

	public enum CardLayoutTemplateType {
		Lightweight,
		Stretched
	}

	public static class CardRowDataElementTypeExtensions {
		/// <summary>
		/// True for the values that show a change (a delta variation).
		/// </summary>
		public static bool IsDeltaVariation(this CardRowDataElementType type) {
			return type == CardRowDataElementType.AbsoluteVariation || type == CardRowDataElementType.PercentVariation;
		}
	}
}
