/*
 * Overlays zone markers on a fixed diagram image: one for the selected test zone at a TEST
 * position and one per zone on each port of the assigned box. The constructor builds a
 * name-to-transform table with TEST plus one point per port name along a single row. Assigning
 * DistributionBox moves the zone event subscriptions to the new box and redraws. TestPortZoneId
 * changes and the box's zone events also redraw, each redraw removing every ZoneMarker and
 * rebuilding them from current state.
 */
using System.Linq;
using CALBETOR.Devices.Serial;
using System;
using System.Windows;
using System.Collections.Generic;
using System.Windows.Controls;
using System.Windows.Media;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;
using CALBETOR.Utilities.Extensions;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controls
{
	/// <summary>
	/// Interaction logic for FD508PortDiagram.xaml
	/// </summary>
	public partial class FD508PortDiagram
	{
		#region Nested Members

		#region DistributionBoxProperty

		/// <summary>
		/// Defaults to null; each change is handed to the instance handler, which moves event
		/// subscriptions and redraws.
		/// </summary>
		public static readonly DependencyProperty DistributionBoxProperty = DependencyProperty.Register("DistributionBox", typeof (FD508DistributionBox), typeof (FD508PortDiagram), new UIPropertyMetadata(null, OnDistributionBoxChanged));

		public FD508DistributionBox DistributionBox
		{
			get { return (FD508DistributionBox)GetValue(DistributionBoxProperty); }
			set { SetValue(DistributionBoxProperty, value); }
		}

		private static void OnDistributionBoxChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var diagram = d as FD508PortDiagram;
			if (diagram != null)	
				diagram.OnDistributionBoxChanged(e.NewValue as FD508DistributionBox, e.OldValue as FD508DistributionBox);	
		}

		#endregion

		#region TestPortZoneIdProperty

		/// <summary>
		/// Null hides the test marker; any change triggers a full redraw.
		/// </summary>
		public static readonly DependencyProperty TestPortZoneIdProperty = DependencyProperty.Register("TestPortZoneId", typeof (int?), typeof (FD508PortDiagram), new UIPropertyMetadata(null, OnTestPortZoneIdChanged));

		public int? TestPortZoneId
		{
			get { return (int?)GetValue(TestPortZoneIdProperty); }
			set { SetValue(TestPortZoneIdProperty, value); }
		}

		private static void OnTestPortZoneIdChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var diagram = d as FD508PortDiagram;
			if (diagram != null)
				diagram.UpdateDisplay();
		}

		#endregion

		#endregion

		#region Constants

		/// <summary>
		/// Key for the test point in the transform table; a port with this name would make the
		/// constructor's Add throw on the duplicate key.
		/// </summary>
		protected const string TestPortName = "TEST";

		#endregion

		#region Fields

		/// <summary>
		/// One point per key, so all zones of one port are drawn on the same spot, stacked.
		/// </summary>
		private Dictionary<string, Transform> m_ZoneMarkerTransforms;
		/// <summary>
		/// Marker edge in canvas units; half of it (65) is subtracted so markers centre on their
		/// point.
		/// </summary>
		private double m_ZoneMarkerSize = 130;

		#endregion

		#region Constructors

		public FD508PortDiagram()
		{
			// Point coordinates are in bitmap units, so canvas and image take the source bitmap's
			// size; Source must be set by the XAML or this throws.
			InitializeComponent();

			// Set the canvas size
			m_Canvas.Width = m_DiagramImage.Source.Width;
			m_Canvas.Height = m_DiagramImage.Source.Height;

			// Make the image the same size as the canvas
			m_DiagramImage.Width = m_Canvas.Width;
			m_DiagramImage.Height = m_Canvas.Height;

			// Create the translate transforms for placement of the zone markers
			m_ZoneMarkerTransforms = new Dictionary<string, Transform>();
			m_ZoneMarkerTransforms.Add(TestPortName, new TranslateTransform(385, 175));

			// Ports sit 132 apart on row 175: the first at 2406, the third at 2670, the fifth at
			// 2934.
			double x = 2406;
			foreach(string portName in FD508DistributionBox.PortNames)
			{
				m_ZoneMarkerTransforms.Add(portName, new TranslateTransform(x, 175));
				x += 132;
			}
		}

		#endregion

		#region Methods

		/// <summary>
		/// Full rebuild: only ZoneMarker children are removed, snapshotted with ToList before
		/// removal, so the diagram image stays on the canvas.
		/// </summary>
		protected virtual void UpdateDisplay()
		{
			// Clear the canvas
			var zoneMarkers = m_Canvas.Children.OfType<ZoneMarker>().ToList();
			foreach (var zoneMarker in zoneMarkers)
				m_Canvas.Children.Remove(zoneMarker);

			// Add a marker for the selected test port.
			if (TestPortZoneId != null)
			{
				ZoneMarker marker = new ZoneMarker(TestPortZoneId.Value);
				InitializeZoneMarker(marker, TestPortName);
				m_Canvas.Children.Add(marker);
			}

			// Draw the zone markers for each port
			if (DistributionBox != null)
			{
				foreach (var port in DistributionBox.Ports)
				{
					// A port name absent from PortNames has no transform and makes
					// InitializeZoneMarker throw KeyNotFoundException.
					foreach (var zone in port.Zones)
					{
						ZoneMarker marker = new ZoneMarker(zone, string.Format(Globalization.Resources.Port_PortName, port.Name));
						InitializeZoneMarker(marker, port.Name);
						m_Canvas.Children.Add(marker);
					}
				}
			}
		}

		/// <summary>
		/// Shifts by (-65, -65) first, then to the port's point, centring the marker there; e.g.
		/// the first port gives a top-left of (2341, 110).
		/// </summary>
		private void InitializeZoneMarker(ZoneMarker zoneMarker, string portName)
		{
			zoneMarker.Width = m_ZoneMarkerSize;
			zoneMarker.Height = m_ZoneMarkerSize;
			var transform = new TransformGroup();
			transform.Children.Add(new TranslateTransform(-m_ZoneMarkerSize / 2, -m_ZoneMarkerSize / 2));
			transform.Children.Add(m_ZoneMarkerTransforms[portName]);
			zoneMarker.RenderTransform = transform;
		}

		/// <summary>
		/// Unsubscribes from the old box before subscribing to the new one, so only the current box
		/// can queue redraws and the old one stops referencing this control; the final redraw
		/// reflects the new box immediately, or clears port markers when newBox is null.
		/// </summary>
		protected virtual void OnDistributionBoxChanged(FD508DistributionBox newBox, FD508DistributionBox oldBox)
		{
			if (oldBox != null)
			{
				oldBox.ZoneAddedEvent -= OnZoneAddedEvent;
				oldBox.ZonesClearedEvent -= OnZonesClearedEvent;
			}

			if (newBox != null)
			{
				newBox.ZoneAddedEvent += OnZoneAddedEvent;
				newBox.ZonesClearedEvent += OnZonesClearedEvent;
			}

			UpdateDisplay();
		}

		#endregion

		#region Event/Callbacks

		/// <summary>
		/// Both box events queue the same full rebuild through UIBeginInvoke rather than redrawing
		/// inline.
		/// </summary>
		private void OnZonesClearedEvent(object sender, EventArgs e)
		{
			this.UIBeginInvoke(UpdateDisplay);
		}

		private void OnZoneAddedEvent(object sender, EventArgs e)
		{
			this.UIBeginInvoke(UpdateDisplay);
		}

		#endregion
	}
}
