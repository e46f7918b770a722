/*
 * Draws the wizard's step bar from a list of named steps and a current step index. Whenever the
 * step list changes or Progress is set, the whole row is rebuilt as a one-row UniformGrid of text
 * blocks, which becomes the control's content.
 */
using System.Collections.ObjectModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Media;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controls
{
    /// <summary>
    /// One named step of the wizard, shown by <see cref="ProgressTrackerControl"/>.
    /// </summary>
    public class ProgressStep
    {
        public string Text { get; set; }
    }

    /// <summary>
    /// Shows the wizard's steps in a row; the steps up to Progress (a step index) are highlighted.
    /// </summary>
    public class ProgressTrackerControl : ContentControl
    {
        /// <summary>
        /// A dependency property, so it can be bound; its change callback rebuilds the row. The
        /// default of 0 marks the first step as current.
        /// </summary>
        public static readonly DependencyProperty ProgressProperty = DependencyProperty.Register("Progress", typeof(int), typeof(ProgressTrackerControl), new PropertyMetadata(0, OnProgressChanged));

        private readonly ObservableCollection<ProgressStep> m_Steps = new ObservableCollection<ProgressStep>();

        public ProgressTrackerControl()
        {
            // Each add, remove or replace rebuilds the row, so filling in n steps builds it n
            // times.
            m_Steps.CollectionChanged += (o, e) => UpdateDisplay();
        }

        public ObservableCollection<ProgressStep> Steps
        {
            get { return m_Steps; }
        }

        public int Progress
        {
            get { return (int)GetValue(ProgressProperty); }
            set { SetValue(ProgressProperty, value); }
        }

        private static void OnProgressChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
        {
            ((ProgressTrackerControl)d).UpdateDisplay();
        }

        private void UpdateDisplay()
        {
            var row = new UniformGrid { Rows = 1 };
            for (int i = 0; i < m_Steps.Count; i++)
            {
                // Example: with 4 steps and Progress 2, steps 0 and 1 are black, step 2 is black
                // and bold, and step 3 is gray. A Progress below 0 grays every step, and one past
                // the last step shows all of them black with none bold.
                row.Children.Add(new TextBlock
                {
                    Text = m_Steps[i].Text,
                    TextAlignment = TextAlignment.Center,
                    Foreground = i <= Progress ? Brushes.Black : Brushes.Gray,
                    FontWeight = i == Progress ? FontWeights.Bold : FontWeights.Normal
                });
            }
            // Setting Content replaces the previous row, so no text block is reused.
            Content = row;
        }
    }
}
