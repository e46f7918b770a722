using System;
using System.Windows.Forms;
using System.Drawing;

namespace SpiderConfig.nmsVerticalMarker
{
    /// <summary>
    /// One-pixel-wide marker whose Left edge tracks a data index mapped onto the graph's pixel
    /// range.
    /// </summary>
    public class VerticalMarker:System.Windows.Forms.UserControl
    {
        #region Private Local Members
        private System.ComponentModel.Container components = null;
        private double graphIndexValue = 0;
        private double graphMinX;
        private double graphMaxX;
        private double graphReference = 0;
        private int graphNumPoints = 1;
        /// <summary>
        /// Pixels per data point, recomputed from MaxX, MinX and NumPoints whenever any of them
        /// changes.
        /// </summary>
        private double graphScale = 1;
        #endregion

        #region Constructor
        /// <summary>
        /// Public constructor
        /// </summary>
        public VerticalMarker()
        {
            InitializeComponent();           
        }
        #endregion

        #region Clean up any resources being used.
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion
        #region Code Added To Initiaize Line Size And Color
        private void InitializeComponent()
        {
            this.BackColor = System.Drawing.Color.White;
            this.Name = "VerticalMarker";
            this.Size = new System.Drawing.Size(1, 150);
        }
        #endregion

        #region Properties
        /// <summary>
        ///  Position of the Vertical Marker is set to the value of this data member
        /// </summary>
        public double IndexValue
        {
            get { return graphIndexValue; }     // Return the graphindex value being Set
            set             // When ever Indexvalue changed 
            {
                graphIndexValue = value; // Update the graphIndexValue with new value
                // The half width is subtracted so the marker is centred on the index; with MinX
                // 10, scale 2, reference 0 and index 5 the centre is 20.
                this.Left = (int)(graphMinX + ((graphIndexValue - graphReference) * graphScale) - (this.Width / 2));
            }
        }

        public int Position
        {
            get { return (int)(graphMinX + ((graphIndexValue - graphReference) * graphScale)); }
            set
            {
                // Clamps the requested pixel to the graph edges, so a drag outside the graph
                // cannot give an index beyond it.
                if (value < (graphMinX + (this.Width / 2))) 
                { 
                    value = (int)graphMinX; }
                else if (value > (graphMaxX - (this.Width / 2))) 
                {
                    value = (int)graphMaxX - (this.Width / 2);
                }
                // A near-zero scale means MinX and MaxX are nearly equal, so dividing by it would
                // give a huge index; the marker falls back to index 0.
                if (graphScale < 0.0001) 
                { 
                    graphIndexValue = 0; 
                }
                else 
                { 
                    // This is the inverse of the index-to-pixel mapping, and the index stays
                    // fractional.
                    graphIndexValue = ((value - graphMinX) / graphScale) + graphReference;
                     
                }
                // The marker is repositioned from the stored index, so Left always agrees with
                // IndexValue.
                this.Left = (int)((graphMinX) + (graphIndexValue - graphReference) * (graphScale) - (this.Width / 2));
            }
        }

        /// <summary>
        /// Left most Position that the verticl Marker can take 
        /// </summary>
        public double MinX
        {
            get { return (graphMinX); }
            set
            {
                graphMinX = value;
                graphScale = ((graphMaxX - graphMinX) / graphNumPoints);
            }
        }

        /// <summary>
        /// Right most Position that the verticl Marker can take 
        /// </summary>
        public double MaxX
        {
            get { return (graphMaxX); }
            set
            {
                graphMaxX = value;
                graphScale = ((graphMaxX - graphMinX) / graphNumPoints);
            }
        }

        /// <summary>
        /// Index value shown at the left most position of the graph.
        /// </summary>
        public double Reference
        {
            get { return (graphReference); }
            set { graphReference = value; }
        }

        /// <summary>
        /// Number of points spanning the graph width.
        /// </summary>
        public int NumPoints
        {
            get { return (graphNumPoints); }
            set
            {
                // Counts below one are raised to one, so the scale division never divides by zero.
                if (value < 1) 
                { 
                    graphNumPoints = 1; 
                }
                else 
                { 
                    graphNumPoints = value; 
                }
                graphScale = ((graphMaxX - graphMinX) / graphNumPoints);
            }
        }

        #endregion
    }
}
