using System;

namespace Dratalin.GI
{
	/// <summary>
	/// The side of the graph an axis is drawn on
	/// </summary>
	public enum AxisPlacement
	{
		Left = 0,
		Right = 1,
		/// <summary>
		/// Not drawn at all.
		/// </summary>
		None = 2,
		Interior = Left,
		Exterior = Right,
	}

	/// <summary>
	/// The scaling of an axis
	/// </summary>
	public enum AxisType
	{
		Normal = 0,
		Inverted = 1,
		Log = 2,
		Linear = Normal,
		None = Normal,
		Numerical = Normal,
		Value = Normal,
		X_axis = Normal,
	}

	/// <summary>
	/// The way axis labels are formatted
	/// </summary>
	public enum LabelFormat
	{
		Default = 0,
		DateTime = 1,
		Custom = 2,
		Standard = Default,
		Numeric = Default,
		Decimal = Default,
		Column = Default,
		None = Default,
		Date = DateTime,
	}

	/// <summary>
	/// The position of the legend
	/// </summary>
	public enum LegendPlacement
	{
		Bottom = 0,
		Right = 1,
		Left = 2,
		/// <summary>
		/// One row above the plot.
		/// </summary>
		Top = 3,
		/// <summary>
		/// A box in the top right corner of the plot, over the data.
		/// </summary>
		Inside = 4,
		/// <summary>
		/// A box in the top left corner of the plot, over the data.
		/// </summary>
		TopLeftInside = 5,
		Inside_Top_Right = Inside,
		TopLeft = Top,
		LeftTop = Left,
	}

	/// <summary>
	/// The symbol drawn beside each legend entry
	/// </summary>
	public enum LegendSymbol
	{
		Circle = 0,
		Square = 1,
		/// <summary>
		/// A short line in the series colour; SmallLine is half as long.
		/// </summary>
		Line = 2,
		SmallLine = 3,
		Normal = Square,
	}

	/// <summary>
	/// The way a data series is drawn
	/// </summary>
	public enum PlotType
	{
		Line = 0,
		Bar = 1,
		Symbols = 2,
		LineAndSymbols = 3,
		Area = 4,
		/// <summary>
		/// A vertical line from the base line to each value.
		/// </summary>
		plPole = 5,
		/// <summary>
		/// Each value is held level until the next sample.
		/// </summary>
		Step = 6,
		/// <summary>
		/// Columns of all the cluster plots stand side by side in each sample's slot.
		/// </summary>
		MultiColumnCluster = 7,
		plLine = Line,
		LineSegment = Line,
		Scatter = Symbols,
		MultiColumnSingle = Bar,
		CategorySinglePartial = Bar,
	}

	/// <summary>
	/// Determines whether the scroll bar is shown
	/// </summary>
	public enum ScrollMode
	{
		Hide = 0,
		Show = 1,
		None = Hide,
		Off = Hide,
		Manual = Show,
		Zoom = Show,
		MovingWindow = Show,
	}

	/// <summary>
	/// The symbol drawn at each data point
	/// </summary>
	public enum Symbol
	{
		/// <summary>
		/// Plot draws Square at 5x5, Circle at 7x7 and Diamond, Triangle and InvertedTriangle at
		/// 8x8 pixels.
		/// </summary>
		Circle = 0,
		Square = 1,
		Diamond = 2,
		Triangle = 3,
		InvertedTriangle = 4,
		/// <summary>
		/// With Custom, Plot draws no bitmap of its own and uses the image assigned to
		/// SymbolBitmap.
		/// </summary>
		Custom = 5,
		/// <summary>
		/// No symbol is drawn.
		/// </summary>
		None = 6,
		OpenSquare = 7,
		plus = 8,
		OpenTriangle = 9,
	}

	/// <summary>
	/// Designer code passes these as an axis's label precision: horizontal gives 0 decimals,
	/// vertical 1.
	/// </summary>
	public enum AxisOrientationContinuous
	{
		horizontal = 0,
		vertical = 1,
	}
}
