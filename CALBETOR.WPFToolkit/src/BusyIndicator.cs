/*
 * Builds its control template in code: a Grid that holds the usual ContentPresenter and, on top of
 * it, an indeterminate progress bar whose visibility follows IsBusy.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;

namespace CALBETOR.WPFToolkit
{
    /// <summary>
    /// Shows its content with an indeterminate progress bar over it while IsBusy is true.
    /// </summary>
    public class BusyIndicator : ContentControl
    {
        public static readonly DependencyProperty IsBusyProperty = DependencyProperty.Register("IsBusy", typeof(bool), typeof(BusyIndicator), new PropertyMetadata(false));

        /// <summary>
        /// Overrides the default Template for every BusyIndicator. A Template set on an instance or
        /// by a style replaces this one, and the progress bar goes with it.
        /// </summary>
        static BusyIndicator()
        {
            var progressBar = new FrameworkElementFactory(typeof(ProgressBar));
            progressBar.SetValue(ProgressBar.IsIndeterminateProperty, true);
            progressBar.SetValue(HeightProperty, 20.0);
            progressBar.SetValue(MarginProperty, new Thickness(40, 0, 40, 0));
            // TemplatedParent points the binding at the BusyIndicator that uses the template. The
            // converter maps false to Collapsed, so the bar takes no space while idle.
            progressBar.SetBinding(VisibilityProperty, new Binding("IsBusy") { RelativeSource = RelativeSource.TemplatedParent, Converter = new BooleanToVisibilityConverter() });

            var grid = new FrameworkElementFactory(typeof(Grid));
            grid.AppendChild(new FrameworkElementFactory(typeof(ContentPresenter)));
            // Both children share the grid's single cell, and the one added later is drawn on top,
            // so the bar overlays the content.
            grid.AppendChild(progressBar);

            TemplateProperty.OverrideMetadata(typeof(BusyIndicator), new FrameworkPropertyMetadata(new ControlTemplate(typeof(BusyIndicator)) { VisualTree = grid }));
        }

        public bool IsBusy
        {
            get { return (bool)GetValue(IsBusyProperty); }
            set { SetValue(IsBusyProperty, value); }
        }
    }
}
