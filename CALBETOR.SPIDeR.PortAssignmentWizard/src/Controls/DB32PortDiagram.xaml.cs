/*
 * Draws round zone markers over a fixed diagram image of a distribution box: one marker for the
 * selected test zone and one for each zone on each port. Marker positions come from a table of
 * translate transforms built once in the constructor, keyed by port name with eight grid slots per
 * port. Changing either dependency property, or the box raising its zone-added or zones-cleared
 * events, leads to UpdateDisplay. UpdateDisplay discards every ZoneMarker on the canvas and
 * rebuilds them all from current state.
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
	/// Interaction logic for DB32PortDiagram.xaml
	/// </summary>
	public partial class DB32PortDiagram
	{
		#region Nested Members

		#region DistributionBoxProperty

		public static readonly DependencyProperty DistributionBoxProperty = DependencyProperty.Register("DistributionBox", typeof (DB32DistributionBox), typeof (DB32PortDiagram), new UIPropertyMetadata(null, OnDistributionBoxChanged));

		public DB32DistributionBox DistributionBox
		{
			get { return (DB32DistributionBox)GetValue(DistributionBoxProperty); }
			set { SetValue(DistributionBoxProperty, value); }
		}

		/// <summary>
		/// Routes property changes to the overridable instance handler, passing the new value first
		/// and the old value second.
		/// </summary>
		private static void OnDistributionBoxChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var diagram = d as DB32PortDiagram;
			if (diagram != null)	
				diagram.OnDistributionBoxChanged(e.NewValue as FD508DistributionBox, e.OldValue as FD508DistributionBox);	
		}

		#endregion

		#region TestPortZoneIdProperty

		/// <summary>
		/// Null means no test marker is drawn; any change triggers a full redraw.
		/// </summary>
		public static readonly DependencyProperty TestPortZoneIdProperty = DependencyProperty.Register("TestPortZoneId", typeof (int?), typeof (DB32PortDiagram), new UIPropertyMetadata(null, OnTestPortZoneIdChanged));

		public int? TestPortZoneId
		{
			get { return (int?)GetValue(TestPortZoneIdProperty); }
			set { SetValue(TestPortZoneIdProperty, value); }
		}

		private static void OnTestPortZoneIdChanged(DependencyObject d, DependencyPropertyChangedEventArgs e)
		{
			var diagram = d as DB32PortDiagram;
			if (diagram != null)
				diagram.UpdateDisplay();
		}

		#endregion

		#endregion

		#region Fields

		/// <summary>
		/// Placement for the test marker; it is the same transform object as the fourth port's
		/// second slot, so both markers land on the same point.
		/// </summary>
		private readonly Transform m_TestPortTransform;
		/// <summary>
		/// Port name to its eight slot transforms; a zone's index in its port's zone list selects
		/// the slot.
		/// </summary>
		private Dictionary<string, List<Transform>> m_ZoneMarkerTransforms;
		/// <summary>
		/// Marker width and height in canvas units; markers are centred on their slot by shifting
		/// back half of this.
		/// </summary>
		private double m_ZoneMarkerSize = 150;

		#endregion

		#region Constructors

		public DB32PortDiagram()
		{
			// The hard-coded slot coordinates below are in the bitmap's own units, so canvas and
			// image both take the source's size; Source must already be set by InitializeComponent
			// or these lines throw.
			InitializeComponent();

			// Set the canvas size
			m_Canvas.Width = m_DiagramImage.Source.Width;
			m_Canvas.Height = m_DiagramImage.Source.Height;

			// Make the image the same size as the canvas
			m_DiagramImage.Width = m_Canvas.Width;
			m_DiagramImage.Height = m_Canvas.Height;

			// Create the translate transforms for placement of the zone markers
			m_ZoneMarkerTransforms = new Dictionary<string, List<Transform>>();

			// Four rows and eight columns: slot j of port i sits at column 2i + j%2 and row j/2,
			// e.g. port 1 slot 5 gives (818, 512).
			double[] yValues = {205, 360, 512, 668};
			double[] xValues = {200, 354, 662, 818, 1126, 1280, 1590, 1745};
			
			var portNames = DB32DistributionBox.PortNames;
			// Port i uses columns 2i and 2i+1, so at most four port names fit the eight x values;
			// a fifth would index past xValues and throw.
			for (int i = 0; i < portNames.Length; i++)
			{
				m_ZoneMarkerTransforms.Add(portNames[i], new List<Transform>());
				for (int j = 0; j < 8; j++)
					m_ZoneMarkerTransforms[portNames[i]].Add(new TranslateTransform(xValues[i*2 + j%2], yValues[j/2]));
			}

			// Slot 1 of the fourth port resolves to xValues[7], yValues[0] = (1745, 205); this
			// needs at least four port names.
			m_TestPortTransform = m_ZoneMarkerTransforms[portNames[3]][1];
		}

		#endregion

		#region Methods

		/// <summary>
		/// Rebuilds from scratch rather than updating markers in place; only ZoneMarker children
		/// are removed, so the diagram image stays, and ToList snapshots them so removal does not
		/// alter the sequence being iterated.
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
				marker.Width = m_ZoneMarkerSize;
				marker.Height = m_ZoneMarkerSize;

				// Order matters: the half-size shift runs first, then the slot translation, so
				// with size 150 the test marker's top-left sits at (1670, 130) and its centre on
				// (1745, 205).
				var transform = new TransformGroup();
				transform.Children.Add(new TranslateTransform(-m_ZoneMarkerSize / 2, -m_ZoneMarkerSize / 2));
				transform.Children.Add(m_TestPortTransform);
				marker.RenderTransform = transform;
				m_Canvas.Children.Add(marker);
			}

			// Draw the zone markers for each port
			if (DistributionBox != null)
			{
				foreach (var port in DistributionBox.Ports)
				{
					var zones = port.Zones.ToList();
					// The zone's index doubles as its slot, so a port with more than eight zones,
					// or a port name missing from PortNames, makes InitializeZoneMarker throw.
					for (int i = 0; i < zones.Count; i++)
					{
						ZoneMarker marker = new ZoneMarker(zones[i], string.Format(Globalization.Resources.Group_GroupName, port.Name));
							InitializeZoneMarker(marker, port.Name, i);
							m_Canvas.Children.Add(marker);
					}
				}
			}
		}

		private void InitializeZoneMarker(ZoneMarker zoneMarker, string portName, int zonePosition)
		{
			zoneMarker.Width = m_ZoneMarkerSize;
			zoneMarker.Height = m_ZoneMarkerSize;
			var transform = new TransformGroup();
			transform.Children.Add(new TranslateTransform(-m_ZoneMarkerSize / 2, -m_ZoneMarkerSize / 2));
			transform.Children.Add(m_ZoneMarkerTransforms[portName][zonePosition]);
			zoneMarker.RenderTransform = transform;
		}

		/// <summary>
		/// Unhooks the old box before hooking the new one so the old box stops queuing redraws and
		/// no longer holds this control through its handlers; the unconditional redraw then shows
		/// the new box at once, or only the test marker when newBox is null.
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
		/// Clearing and adding both queue the same full rebuild through UIBeginInvoke instead of
		/// redrawing inline.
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
