/*
 * Diagnostics window that plots an APU's reflection scan live, lists each port and zone with its
 * expected reflection distance, and lets a mock APU's model, DSP version and reflection points be
 * edited. The diagnostics controller reports which APU is current, and the window rewires its
 * graph handlers each time that changes. The port assigner controller drives the assignment list
 * and toggles the mock checkbox on connect and disconnect. Handlers raised by the controllers or
 * the APU hand their control updates to UIBeginInvoke. Closing only hides the window, so the same
 * instance can be shown again.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;
using CALBETOR.Devices.Serial;
using CALBETOR.Utilities.Units;
using CALBETOR.Utilities.Extensions;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using System.Windows.Threading;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Views
{
    /// <summary>
    /// An APU diagnostics and testing window.
    /// </summary>
    public partial class DiagnosticsWindow : Window, IDiagnosticsWindow
    {
        /// <summary>
        /// Set from the WPF designer check in both constructors; the parameterless one throws
        /// unless this is true.
        /// </summary>
        private readonly bool m_IsInDesignMode;
        private readonly IAPUDiagnosticsController m_APUDiagnosticsController;
        private readonly IPortAssignerController m_PortAssignerController;

        /// <summary>
        /// APU whose reflection graph events are currently subscribed; null when the controller
        /// reports no APU.
        /// </summary>
        private ISPIDeR m_CurrentAPU;
        private Abt.Controls.SciChart.IXyDataSeries<double, double> m_ReflectionSeries;
        /// <summary>
        /// Count of reflections already appended to the series for the scan in progress, so later
        /// events append only what is new.
        /// </summary>
        private int m_NextReflectionGraphIndex;
        /// <summary>
        /// Set when a scan completes and initially, so the next progress event clears the series
        /// before plotting.
        /// </summary>
        private bool m_bIsNewScan;

        /// <summary>
        /// The constructor only valid for the WPF designer.
        /// </summary>
        public DiagnosticsWindow()
        {
            InitializeComponent();

            m_IsInDesignMode = System.ComponentModel.DesignerProperties
                                        .GetIsInDesignMode(this);

            if (!m_IsInDesignMode)
            {
                throw new InvalidOperationException("Parameter less constructor only valid at design time.");
            }
        }

        /// <summary>
        /// Initializes an APU diagnostics and testing window.
        /// </summary>
        /// <param name="apuDiagnosticsController">The APU diagnostics and testing controller.</param>
        public DiagnosticsWindow(IAPUDiagnosticsController apuDiagnosticsController, IPortAssignerController portAssignerController)
        {
            // Runs before the null checks because the named controls used below are created by it.
            InitializeComponent();

            m_IsInDesignMode = System.ComponentModel.DesignerProperties
                                        .GetIsInDesignMode(this);

            if ((apuDiagnosticsController == null) ||
                (portAssignerController == null))
            {
                // Raised with no parameter name when either controller is null.
                throw new ArgumentNullException();
            }

            m_APUDiagnosticsController = apuDiagnosticsController;
            m_APUDiagnosticsController.APUChangedEvent += OnAPUChangedEvent;
            // One series is created and bound to the chart; the graph handlers append to and clear
            // this series.
            var reflectionGraphDataSeriesSet = new Abt.Controls.SciChart.DataSeriesSet<double, double>();
            m_ReflectionSeries = reflectionGraphDataSeriesSet.AddSeries();
            m_ReflectionGraphChartSurface.DataSet = reflectionGraphDataSeriesSet;
            m_bIsNewScan = true;

            m_PortAssignerController = portAssignerController;
            m_PortAssignerController.AddedZoneEvent += OnAddedZoneEvent;
            m_PortAssignerController.APUConnectedEvent += OnAPUConnectedEvent;
            m_PortAssignerController.APUDisconnectedEvent += OnAPUDisconnectedEvent;
            // Starts with the mock APU off, with its controls and the remove button disabled until
            // a mock is enabled or a point is selected.
            m_APUDiagnosticsController.UseMockAPU = false;
            m_MockAPUControls.IsEnabled = false;
            m_RemoveZoneReflectionButton.IsEnabled = false;

            // Choices for the mock APU model; the chosen text is copied straight into
            // MockSPIDeR.Model.
            m_ModelComboBox.Items.Add("FD525");
            m_ModelComboBox.Items.Add("FD525R");
            m_ModelComboBox.Items.Add("FD508");
            m_ModelComboBox.Items.Add("SL508");
            m_ModelComboBox.Items.Add("FD504");
            m_ModelComboBox.Items.Add("SL504");
            m_ModelComboBox.Items.Add("SL508SM");
            m_ModelComboBox.Items.Add("HC508");
            m_ModelComboBox.Items.Add("HC508SM");
            m_ModelComboBox.Items.Add("Unknown");

            // Choices for the mock DSP version; each must be readable by Version.Parse when
            // selected.
            m_VersionComboBox.Items.Add("2.10.0");
            m_VersionComboBox.Items.Add("2.9.2");
            m_VersionComboBox.Items.Add("2.9.1");
            m_VersionComboBox.Items.Add("2.8.0");
            m_VersionComboBox.Items.Add("2.7.1");
            m_VersionComboBox.Items.Add("2.7.0");
            m_VersionComboBox.Items.Add("2.6.3");
        }

        /// <summary>
        /// Unhooks the previous APU before hooking the new one, so only the current APU's scans
        /// reach the graph and a replaced APU cannot keep appending points.
        /// </summary>
        private void OnAPUChangedEvent(object sender, APUChangedEventArgs e)
        {
            if (m_CurrentAPU != null)
            {
                m_CurrentAPU.AcquiringReflectionGraphEvent -= OnAPUAcquiringReflectionGraphEvent;
                m_CurrentAPU.AcquiredReflectionGraphEvent -= OnAPUAcquiredReflectionGraphEvent;
            }

            m_CurrentAPU = e.APU;

            if (m_CurrentAPU != null)
            {
                m_CurrentAPU.AcquiringReflectionGraphEvent += OnAPUAcquiringReflectionGraphEvent;
                m_CurrentAPU.AcquiredReflectionGraphEvent += OnAPUAcquiredReflectionGraphEvent;
            }
        }

        /// <summary>
        /// Ends a scan: fits the X axis from 0 to the distance of the last reflection, for example
        /// 0 to 250 m when the last one is at 250 m, and flags the next progress event to start a
        /// fresh plot; with no reflections the axis is left as it was.
        /// </summary>
        private void OnAPUAcquiredReflectionGraphEvent(object sender, AcquiredReflectionGraphEventArgs e)
        {
            this.UIBeginInvoke(() =>
            {
                var lastReflection = e.LightIntensities.LastOrDefault();

                if (lastReflection != null)
                {
                    m_ReflectionGraphXAxis.VisibleRange = new Abt.Controls.SciChart.DoubleRange(0, lastReflection.Distance.TotalMeters);
                }

                m_bIsNewScan = true;
            }, DispatcherPriority.Normal);
        }

        /// <summary>
        /// Handles a progress event whose LightIntensities list holds every reflection so far in
        /// the scan. Only entries from m_NextReflectionGraphIndex on are appended: a first event
        /// with 3 entries appends indices 0 to 2 and stores 3, and a next event with 5 entries
        /// appends only indices 3 and 4.
        /// </summary>
        private void OnAPUAcquiringReflectionGraphEvent(object sender, AcquiredReflectionGraphEventArgs e)
        {
            this.UIBeginInvoke(() =>
            {
                // The first progress event after a completed scan empties the plot and restarts
                // the index at zero.
                if (m_bIsNewScan)
                {
                    m_ReflectionSeries.Clear();
                    m_NextReflectionGraphIndex = 0;
                    m_bIsNewScan = false;
                }

                var reflections = new List<Reflection>();

                for (var i = m_NextReflectionGraphIndex; i < e.LightIntensities.Count; i++)
                {
                    reflections.Add(e.LightIntensities[i]);
                }

                // Skips Append when nothing new arrived, for example when the count did not grow
                // since the last event.
                if (reflections.Count > 0)
                {
                    m_ReflectionSeries.Append(reflections.Select(r => r.Distance.TotalMeters),
                                              reflections.Select(r => r.Intensity));
                }

                // Stored even when nothing was appended, so the next event resumes from the
                // current end of the list.
                m_NextReflectionGraphIndex = e.LightIntensities.Count;
            }, DispatcherPriority.Normal);
        }

        private void OnAddedZoneEvent(object sender, AddedZoneEventArgs e)
        {
            UpdatePortAssignmentsListBoxDisplay();
        }

        /// <summary>
        /// Rebuilds the list with one line per zone of every port. The expected reflection is the
        /// controller's last reference plus the port delay coil, the zone length and the zone's
        /// external delay coil, e.g. 10 m + 50 m + 100 m + 20 m gives 180 m.
        /// </summary>
        private void UpdatePortAssignmentsListBoxDisplay()
        {
            this.UIBeginInvoke(() =>
            {
                m_PortAssignmentsListBox.Items.Clear();

                // With no last reflection center points the reference is Distance.Zero, so the
                // expected value is just the sum of the coil and zone lengths.
                Distance reference = Distance.Zero;

                if (m_APUDiagnosticsController.LastReflectionCenterPoints != null)
                {
                    reference = m_APUDiagnosticsController.LastReflectionCenterPoints.Reference;
                }
                Distance expected;

                foreach (PortInfo port in m_PortAssignerController.Ports)
                {
                    foreach (ZoneInfo zone in port.Zones)
                    {
                        expected = reference + port.DelayCoil + zone.Length + zone.ExternalDelayCoil;

                        m_PortAssignmentsListBox.Items.Add(String.Format("Port {0} - {1} | Zone {2} - {3} | needed external {4} | expected reflection {5}",
                                                                        port.Name, port.DelayCoil, zone.Id, zone.Length, zone.ExternalDelayCoil, expected));
                    }
                }
            }, DispatcherPriority.Normal);
        }
        /// <summary>
        /// The mock checkbox is usable only while no real APU is connected; connecting disables it
        /// again.
        /// </summary>
        private void OnAPUDisconnectedEvent(object sender, EventArgs e)
        {
            this.UIBeginInvoke(() =>
            {
                m_EnableMockAPUCheckBox.IsEnabled = true;
            }, DispatcherPriority.Normal);
        }
        private void OnAPUConnectedEvent(object sender, APUConnectedEventArgs e)
        {
            this.UIBeginInvoke(() =>
            {
                m_EnableMockAPUCheckBox.IsEnabled = false;
            }, DispatcherPriority.Normal);
        }

        private void ShowException(Exception ex)
        {
            MessageBox.Show(ex.Message);
        }

        /// <summary>
        /// Clears the list first, so a null argument leaves it empty; each Distance is added as the
        /// item itself, and its ToString text is what the list shows.
        /// </summary>
        private void UpdateZoneReflectionsListBoxDisplay(ReflectionCenterPoints reflections)
        {
            m_ZoneReflectionsListBox.Items.Clear();

            if (reflections == null)
            {
                return;
            }

            foreach (Distance d in reflections.Points)
            {
                m_ZoneReflectionsListBox.Items.Add(d);
            }
        }

        /// <summary>
        /// Canceling the close and hiding keeps this instance alive, so the main window can show it
        /// again later.
        /// </summary>
        private void OnWindowClosing(object sender, CancelEventArgs e)
        {
            // We don't want this dialog to really close.
            // We want it to hide.
            e.Cancel = true;
            Hide();
        }

        /// <summary>
        /// Enables the mock controls only after the controller accepts UseMockAPU; if setting it
        /// throws, the message is shown and the controls stay as they were.
        /// </summary>
        private void OnEnableMockAPUCheckBoxChecked(object sender, RoutedEventArgs e)
        {
            if (m_APUDiagnosticsController == null)
            {
                return;
            }

            try
            {
                m_APUDiagnosticsController.UseMockAPU = true;
                m_MockAPUControls.IsEnabled = true;
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
        }

        private void OnEnableMockAPUCheckBoxUnchecked(object sender, RoutedEventArgs e)
        {
            if (m_APUDiagnosticsController == null)
            {
                return;
            }

            try
            {
                m_APUDiagnosticsController.UseMockAPU = false;
                m_MockAPUControls.IsEnabled = false;
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
            return;
        }

        /// <summary>
        /// Applies the chosen model only when the controller's APU is a MockSPIDeR; a negative
        /// SelectedIndex means nothing is selected, and then nothing is changed.
        /// </summary>
        private void OnModelComboBoxSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (m_APUDiagnosticsController == null)
            {
                return;
            }

            try
            {
                var mockAPU = m_APUDiagnosticsController.APU as MockSPIDeR;

                if ((mockAPU != null) && (m_ModelComboBox.SelectedIndex >= 0))
                {
                    mockAPU.Model = m_ModelComboBox.SelectedValue.ToString();
                }
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
        }

        /// <summary>
        /// Parses the chosen version text into a Version for the mock APU's DSPVersion; any
        /// exception from the controller or the parse is reported in a message box.
        /// </summary>
        private void OnVersionComboBoxSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (m_APUDiagnosticsController == null)
            {
                return;
            }

            try
            {
                var mockAPU = m_APUDiagnosticsController.APU as MockSPIDeR;

                if ((mockAPU != null) && (m_VersionComboBox.SelectedIndex >= 0))
                {
                    mockAPU.DSPVersion = Version.Parse(m_VersionComboBox.SelectedValue.ToString());
                }
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
        }

        /// <summary>
        /// The remove button is enabled only while a reflection point is selected.
        /// </summary>
        private void OnZoneReflectionsListBoxSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (m_ZoneReflectionsListBox.SelectedIndex >= 0)
            {
                m_RemoveZoneReflectionButton.IsEnabled = true;
            }
            else
            {
                m_RemoveZoneReflectionButton.IsEnabled = false;
            }
        }

        /// <summary>
        /// Locates the selected point by comparing each point's ToString text with the selected
        /// item's text, keeping the last match. RemoveAll then removes every point equal to it, so
        /// duplicates of that distance all go. The edited set is written back to the mock, and the
        /// list is rebuilt from it.
        /// </summary>
        private void OnRemoveZoneReflectionClick(object sender, RoutedEventArgs e)
        {
            if (m_APUDiagnosticsController == null)
            {
                return;
            }

            try
            {
                var mockAPU = m_APUDiagnosticsController.APU as MockSPIDeR;

                if (mockAPU != null)
                {
                    var reflections = mockAPU.GetReflectionCenterPoints();

                    Distance pointToRemove = Distance.Zero;
                    foreach (Distance d in reflections.Points)
                    {
                        if (d.ToString() == m_ZoneReflectionsListBox.SelectedItem.ToString()) { pointToRemove = d; }
                    }
                    reflections.Points.RemoveAll(d => d == pointToRemove);
                    mockAPU.SetReflectionCenterPoints(reflections);
                    UpdateZoneReflectionsListBoxDisplay(reflections);
                }
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
        }

        /// <summary>
        /// Adds the up-down's value in meters as a new point of the mock's reflection set, writes
        /// the set back, and refreshes the list; nothing happens when the up-down has no value.
        /// </summary>
        private void OnAddZoneReflectionClick(object sender, RoutedEventArgs e)
        {
            if (m_APUDiagnosticsController == null)
            {
                return;
            }

            try
            {
                var mockAPU = m_APUDiagnosticsController.APU as MockSPIDeR;

                if (mockAPU != null)
                {
                    if (m_ZoneReflectionLengthUpDown.Value != null)
                    {
                        Distance distance = Distance.FromMeters(m_ZoneReflectionLengthUpDown.Value.Value);
                        var reflections = mockAPU.GetReflectionCenterPoints();
                        reflections.Points.Add(distance);
                        mockAPU.SetReflectionCenterPoints(reflections);
                        UpdateZoneReflectionsListBoxDisplay(reflections);
                    }
                }
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
        }
    }
}
