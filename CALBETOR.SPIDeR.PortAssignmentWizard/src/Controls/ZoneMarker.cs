using System.Globalization;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using System.Windows.Shapes;
using CALBETOR.Devices.Serial;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controls
{
    /// <summary>
    /// A numbered circle the port diagrams place on a port: the zone to connect to the test port,
    /// or a zone already assigned to a port.
    /// </summary>
    public class ZoneMarker : Grid
    {
        /// <summary>
        /// The marker of the zone the user is to connect next.
        /// </summary>
        public ZoneMarker(int zoneId)
        {
            Children.Add(new Ellipse { Fill = Brushes.Orange, Stroke = Brushes.White, StrokeThickness = 8 });
            Children.Add(new Viewbox { Margin = new Thickness(20), Child = new TextBlock { Text = zoneId.ToString(CultureInfo.InvariantCulture), Foreground = Brushes.White, FontWeight = FontWeights.Bold } });
            ToolTip = string.Format(Globalization.Resources.PortDiagramZoneInfoToolTip_ZoneId, zoneId);
        }

        /// <summary>
        /// The marker of a zone assigned to the port named <paramref name="fullPortName"/>.
        /// </summary>
        public ZoneMarker(ZoneInfo zone, string fullPortName)
            : this(zone.Id)
        {
            ((Ellipse)Children[0]).Fill = Brushes.SteelBlue;
            ToolTip = string.Format(Globalization.Resources.ZoneInfoText_ZoneName_ZoneLength_FullPort,
                string.Format(Globalization.Resources.PortDiagramZoneInfoToolTip_ZoneId, zone.Id), zone.Length, " - " + fullPortName);
        }
    }
}
