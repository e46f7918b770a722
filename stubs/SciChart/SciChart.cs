// STAND-IN, compile only: the wizard's diagnostics window draws its reflection graph with the
// commercial SciChart chart, which no package registry serves. This file holds only the members
// that window and App call, so the wizard compiles; it draws nothing and checks no licence.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Markup;

[assembly: XmlnsDefinition("http://schemas.abtsoftware.co.uk/scichart", "Abt.Controls.SciChart")]

namespace Abt.Controls.SciChart
{
    public class SciChartSurface : Control
    {
        private readonly ObservableCollection<FastLineRenderableSeries> m_RenderableSeries = new ObservableCollection<FastLineRenderableSeries>();

        /// <summary>The key is handed on unread: the stand-in has no licence to check.</summary>
        public static void SetLicenseKey(string licenseKey)
        {
        }

        public ObservableCollection<FastLineRenderableSeries> RenderableSeries
        {
            get { return m_RenderableSeries; }
        }

        public NumericAxis XAxis { get; set; }
        public NumericAxis YAxis { get; set; }
        public IDataSeriesSet DataSet { get; set; }
    }

    public class FastLineRenderableSeries : FrameworkElement
    {
    }

    public class NumericAxis : FrameworkElement
    {
        public DoubleRange VisibleRange { get; set; }
    }

    public class DoubleRange
    {
        public DoubleRange(double min, double max)
        {
            Min = min;
            Max = max;
        }

        public double Min { get; private set; }
        public double Max { get; private set; }
    }

    public interface IDataSeriesSet
    {
    }

    public interface IXyDataSeries<TX, TY>
    {
        void Clear();
        void Append(IEnumerable<TX> xValues, IEnumerable<TY> yValues);
    }

    public class DataSeriesSet<TX, TY> : IDataSeriesSet
    {
        private readonly List<XyDataSeries> m_Series = new List<XyDataSeries>();

        public IXyDataSeries<TX, TY> AddSeries()
        {
            var series = new XyDataSeries();
            m_Series.Add(series);
            return series;
        }

        private class XyDataSeries : IXyDataSeries<TX, TY>
        {
            private readonly List<TX> m_XValues = new List<TX>();
            private readonly List<TY> m_YValues = new List<TY>();

            public void Clear()
            {
                m_XValues.Clear();
                m_YValues.Clear();
            }

            public void Append(IEnumerable<TX> xValues, IEnumerable<TY> yValues)
            {
                m_XValues.AddRange(xValues);
                m_YValues.AddRange(yValues);
            }
        }
    }
}
