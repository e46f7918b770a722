using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controls
{
    /// <summary>
    /// One line of the zone list: the zone, its length and its port, and the external delay coil
    /// the zone needs when the warning is shown.
    /// </summary>
    public class ZoneInfoItem : StackPanel
    {
        private readonly TextBlock m_DelayCoilWarning;

        public ZoneInfoItem(ZoneInfo zone, string fullPortName)
        {
            Margin = new Thickness(0, 0, 0, 4);
            Children.Add(new TextBlock
            {
                Text = string.Format(Globalization.Resources.ZoneInfoText_ZoneName_ZoneLength_FullPort,
                    string.Format(Globalization.Resources.PortDiagramZoneInfoToolTip_ZoneId, zone.Id), zone.Length, " - " + fullPortName)
            });

            m_DelayCoilWarning = new TextBlock
            {
                Text = string.Format(Globalization.Resources.ZoneExternalDelayCoilNeededText_ExtDelayCoilLength, zone.ExternalDelayCoil),
                Foreground = Brushes.DarkOrange,
                TextWrapping = TextWrapping.Wrap,
                Visibility = Visibility.Collapsed
            };
            Children.Add(m_DelayCoilWarning);
            m_NeedsExternalDelayCoil = zone.ExternalDelayCoil > Distance.Zero;
        }

        private readonly bool m_NeedsExternalDelayCoil;

        /// <summary>
        /// Shows the delay coil warning, for a zone that needs a coil.
        /// </summary>
        public bool ShowExternalDelayCoilNeededWarning
        {
            get { return m_DelayCoilWarning.Visibility == Visibility.Visible; }
            set { m_DelayCoilWarning.Visibility = value && m_NeedsExternalDelayCoil ? Visibility.Visible : Visibility.Collapsed; }
        }
    }
}
