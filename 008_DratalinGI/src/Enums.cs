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
	}

	/// <summary>
	/// The scaling of an axis
	/// </summary>
	public enum AxisType
	{
		Normal = 0,
		Inverted = 1,
		Log = 2,
	}

	/// <summary>
	/// The way axis labels are formatted
	/// </summary>
	public enum LabelFormat
	{
		Default = 0,
		DateTime = 1,
		Custom = 2,
	}

	/// <summary>
	/// The position of the legend
	/// </summary>
	public enum LegendPlacement
	{
		Bottom = 0,
		Right = 1,
		Left = 2,
	}

	/// <summary>
	/// The symbol drawn beside each legend entry
	/// </summary>
	public enum LegendSymbol
	{
		Circle = 0,
		Square = 1,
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
	}

	/// <summary>
	/// Determines whether the scroll bar is shown
	/// </summary>
	public enum ScrollMode
	{
		Hide = 0,
		Show = 1,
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
	}
}
