using System.Globalization;
using System.Windows;
using System.Windows.Controls;

namespace CALBETOR.WPFToolkit
{
    /// <summary>
    /// A text box for a number. Value is null while the text is empty or not a number.
    /// </summary>
    public class DoubleUpDown : TextBox
    {
        public static readonly DependencyProperty ValueProperty = DependencyProperty.Register("Value", typeof(double?), typeof(DoubleUpDown),
            new FrameworkPropertyMetadata(null, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault, OnValueChanged));

        public double? Value
        {
            get { return (double?)GetValue(ValueProperty); }
            set { SetValue(ValueProperty, value); }
        }

        private static void OnValueChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
        {
            var upDown = (DoubleUpDown)d;
            var value = (double?)e.NewValue;
            string text = value.HasValue ? value.Value.ToString(CultureInfo.CurrentCulture) : string.Empty;
            // Only a value that differs from the text is written back, so typing is not disturbed.
            if (ParseText(upDown.Text) != value)
                upDown.Text = text;
        }

        protected override void OnTextChanged(TextChangedEventArgs e)
        {
            base.OnTextChanged(e);
            Value = ParseText(Text);
        }

        private static double? ParseText(string text)
        {
            double value;
            if (double.TryParse(text, NumberStyles.Float, CultureInfo.CurrentCulture, out value))
                return value;
            return null;
        }
    }
}
