/*
 * Lays children out in pairs over WPF's two layout passes. Measure finds the widest label and
 * sizes each control to the width that is left. Arrange then stacks the rows from the top using
 * the heights found in measure. m_LabelWidth carries the label column width from measure to
 * arrange, so arrange depends on measure having run first, as WPF's layout order provides.
 */
using System;
using System.Windows;
using System.Windows.Controls;

namespace CALBETOR.WPFToolkit
{
    /// <summary>
    /// Lays its children out in pairs: a label in the left column and its control in the right,
    /// one pair a row.
    /// </summary>
    public class TwoColumnGrid : Panel
    {
        private double m_LabelWidth;

        protected override Size MeasureOverride(Size availableSize)
        {
            // Reset on each pass, so a label that got narrower also narrows the column.
            m_LabelWidth = 0;
            for (int i = 0; i < InternalChildren.Count; i += 2)
            {
                // Labels, the even indexes, are measured first and against the full space, because
                // the control width depends on the widest label.
                InternalChildren[i].Measure(availableSize);
                m_LabelWidth = Math.Max(m_LabelWidth, InternalChildren[i].DesiredSize.Width);
            }

            // Example: in 300 pixels with labels 80 and 120 wide, controls get 180. The width is
            // clamped at 0 when the labels are wider than the space.
            var controlSize = new Size(Math.Max(0, availableSize.Width - m_LabelWidth), availableSize.Height);
            double width = 0, height = 0;
            for (int i = 0; i < InternalChildren.Count; i += 2)
            {
                double rowHeight = InternalChildren[i].DesiredSize.Height;
                // With an odd number of children the last label has no control, and its row is the
                // label's height alone.
                if (i + 1 < InternalChildren.Count)
                {
                    InternalChildren[i + 1].Measure(controlSize);
                    rowHeight = Math.Max(rowHeight, InternalChildren[i + 1].DesiredSize.Height);
                    width = Math.Max(width, InternalChildren[i + 1].DesiredSize.Width);
                }
                height += rowHeight;
            }
            // The desired width is the label column plus the widest control. The height is the sum
            // of the rows, each as tall as the taller of its label and control.
            return new Size(m_LabelWidth + width, height);
        }

        protected override Size ArrangeOverride(Size finalSize)
        {
            double y = 0;
            for (int i = 0; i < InternalChildren.Count; i += 2)
            {
                UIElement label = InternalChildren[i];
                UIElement control = i + 1 < InternalChildren.Count ? InternalChildren[i + 1] : null;
                double rowHeight = Math.Max(label.DesiredSize.Height, control != null ? control.DesiredSize.Height : 0);
                label.Arrange(new Rect(0, y, m_LabelWidth, rowHeight));
                if (control != null)
                    control.Arrange(new Rect(m_LabelWidth, y, Math.Max(0, finalSize.Width - m_LabelWidth), rowHeight));
                y += rowHeight;
            }
            return finalSize;
        }
    }
}
