/*
 * A vertical fader control in which a picture-box thumb slides along a painted track and stands
 * for an integer between Minimum and Maximum. The position lives in _value, with Maximum at the
 * top. MoveSlider() maps _value to the thumb's Top. Mouse drags run the other way:
 * MoveSlider(delta) shifts the thumb and CalculateSliderValue turns Top back into _value. Both
 * paths raise ValueChanged. When Inverted is set, _value holds the mirrored number and the Value
 * property translates it in both directions.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.ComponentModel;

namespace AVFader
{
	/// <summary>
	/// Summary description for AVFader.
	/// </summary>
	/// 

	public class AVFader : System.Windows.Forms.UserControl
	{
		int _minValue;
		int _maxValue = 100;
		/// <summary>
		/// Raw position, kept mirrored as max+min-Value while Inverted is true; the keyboard, drag
		/// and MoveSlider code read and write it directly, so for them the top always means
		/// Maximum.
		/// </summary>
		int _value = 0;
		int _tickFrequency = 10;
		int _smallChange = 1;
		/// <summary>
		/// Key steps used by AVFader_PreviewKeyDown: the small one for Up/Down and the large one
		/// for PageUp/PageDown (Prior/Next), cast to int there.
		/// </summary>
		uint _StepSmall = 2;
		uint _StepLarge = 10;
		bool _dragModeEnabled;
		Color _tickColor = Color.Black;
		/// <summary>
		/// Thumb-relative point where the left press began; MouseMove compares later Y values
		/// against it.
		/// </summary>
		Point _startDragPoint;
		Pen penSmallTick;
		Pen penLargeTick;
		Pen penFocus;
		private System.Windows.Forms.PictureBox picSlider;
		private bool _Inverted;
		[
		Category("Action"),
		Description("Occurs when the slider is moved")
		]
		public event System.EventHandler ValueChanged;
		[
		Category("Action"),
		Description("LMB pressed")
		]
		public event System.EventHandler MouseDownThumb;
		[
		Category("Action"),
		Description("Mouse enter")
		]
		public event System.EventHandler MouseEnterThumb;
		[
		Category("Action"),
		Description("Mouse move")
		]
		public event System.Windows.Forms.MouseEventHandler MouseMoveThumb;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public AVFader()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			//Modifications on construction
			this.penSmallTick = new Pen(this._tickColor,1f);
			this.penLargeTick = new Pen(this._tickColor,2f);
			// The border pen starts in the background colour, so the focus rectangle stays
			// invisible until Enter recolours it.
			this.penFocus = new Pen(this.BackColor,1f);
			penFocus.DashStyle = DashStyle.Dash;
			// Initialize slider position
			this.picSlider.Left = this.Width/2 - this.picSlider.Width/2;
			MoveSlider();

			
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() 
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AVFader));
			this.picSlider = new System.Windows.Forms.PictureBox();
			((System.ComponentModel.ISupportInitialize)(this.picSlider)).BeginInit();
			this.SuspendLayout();
			// 
			// picSlider
			// 
			this.picSlider.Anchor = System.Windows.Forms.AnchorStyles.Left;
			this.picSlider.Image = ((System.Drawing.Image)(resources.GetObject("picSlider.Image")));
			this.picSlider.Location = new System.Drawing.Point(10, 72);
			this.picSlider.Name = "picSlider";
			this.picSlider.Size = new System.Drawing.Size(20, 30);
			this.picSlider.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
			this.picSlider.TabIndex = 0;
			this.picSlider.TabStop = false;
			this.picSlider.MouseMove += new System.Windows.Forms.MouseEventHandler(this.picSlider_MouseMove);
			this.picSlider.Click += new System.EventHandler(this.picSlider_Click);
			this.picSlider.MouseDown += new System.Windows.Forms.MouseEventHandler(this.picSlider_MouseDown);
			this.picSlider.MouseUp += new System.Windows.Forms.MouseEventHandler(this.picSlider_MouseUp);
			this.picSlider.MouseEnter += new System.EventHandler(this.picSlider_MouseEnter);
			// 
			// AVFader
			// 
			this.Controls.Add(this.picSlider);
			this.Name = "AVFader";
			this.Size = new System.Drawing.Size(40, 120);
			this.PreviewKeyDown += new System.Windows.Forms.PreviewKeyDownEventHandler(this.AVFader_PreviewKeyDown);
			this.Leave += new System.EventHandler(this.AVFader_Leave);
			this.Enter += new System.EventHandler(this.AVFader_Enter);
			((System.ComponentModel.ISupportInitialize)(this.picSlider)).EndInit();
			this.ResumeLayout(false);

		}


		#endregion
		#region Public properties
		[
		Category("Behavior"),
		Description("Value will change by this much when an arrow key is pressed"),
		DefaultValue(2),
		Bindable(true)
		]
		public uint StepSmall
		{
			get { return _StepSmall; }
			set { _StepSmall = value; }
		}
		[
		Category("Behavior"),
		Description("Value will change by this much when a page key is pressed"),
		DefaultValue(2),
		Bindable(true)
		]
		public uint StepLarge
		{
			get { return _StepLarge; }
			set { _StepLarge = value; }
		}
		[
		Category("Behavior"),
		Description("when this property is true, the minimum is the top of the component"),
		DefaultValue(false),
		Bindable(true)
		]
		public bool Inverted
		{
			get
			{
				return _Inverted;
			}
			set
			{
				if (_Inverted != value)
				{
					_Inverted = value;
					// Mirroring keeps the public Value the same while the thumb flips: with min 0,
					// max 100 and Value 30, _value becomes 70, the thumb moves near the top, and
					// Value still returns 30.
					_value = _maxValue + _minValue - _value;
					this.MoveSlider();
					this.Invalidate();
				}
			}
		}
		[
		Category("Behavior"),
		Description("The minimum value of the slider"),
		DefaultValue(0),
		Bindable(true)
		]
		public int Minimum
		{
			get{return _minValue;}
			set
			{
				_minValue = value;
				// A narrowed range pulls the stored value in directly, since the Value setter
				// would mirror it on an inverted fader, and repositions the thumb.
				if(_value < _minValue)
				{
					_value = _minValue;
					MoveSlider();
				}
				else
				{
					MoveSlider();
					Invalidate();
				}
			}
		}
		[
		Category("Behavior"),
		Description("The value of the slider"),
		DefaultValue(0),
		Bindable(true)
		]
		public int Value
		{
			get
			{
				if(_Inverted)
					return _maxValue + _minValue - _value;
				else
					return _value;
			}
			set
			{
				// The comparison is made in stored form, so assigning the current Value returns
				// early and raises no ValueChanged.
				if((_Inverted == false && value == _value) ||
					(_Inverted == true && _value == _maxValue + _minValue - value))
					return;

				// The bounds check runs on the public number; an out-of-range value shows a
				// message box and leaves the fader unchanged.
				if(value < _minValue || value > _maxValue)
				{
					MessageBox.Show("Value out of bounds");
					return;
				}
				if(_Inverted)
					_value = _maxValue + _minValue - value;
				else
					_value = value;
				MoveSlider();
			}
		}

		[
		Category("Behavior"),
		Description("The maximum value of the slider"),
		DefaultValue(100),
		Bindable(true)
		]
		public int Maximum
		{
			get{return _maxValue;}
			set
				{
					_maxValue = value;
					if(_value > _maxValue)
					{
						_value = _maxValue;
						MoveSlider();
					}
					else
					{
						MoveSlider();
						Invalidate();
					}
				}
		}
		[
		Category("Appearance"),
		Description("The number of positions between tick marks"),
		DefaultValue(5),
		Bindable(true)
		]
		public int TickFrequency
		{
			get{return _tickFrequency;}
			set
				{
					_tickFrequency = value;
					Invalidate();
				}
		}
		[
		Category("Appearance"),
		Description("The number of positions the slider moves in response to keyboard input"),
		DefaultValue(1),
		Bindable(true)
		]
		public int SmallChange
		{
			get{return _smallChange;}
			set
			{
				_smallChange = value;
				Invalidate();
			}
		}		
		[
		Category("Appearance"),
		Description("The of the tick marks"),
		DefaultValue(typeof(Color), "System.Drawing.Color.Black"),
		Bindable(true)
		]
		public Color TickColor
		{
			get{return _tickColor;}
			set
			{
				_tickColor = value;
				// New pens are built because the colour is fixed at construction; the small-tick
				// pen's brush also fills the track in OnPaint.
				this.penSmallTick = new Pen(this._tickColor,1f);
				this.penLargeTick = new Pen(this._tickColor,2f);
				Invalidate();
			}
		}		

		#endregion
		#region Protected functions
		protected override void OnResize(EventArgs e)
		{
			base.OnResize (e);

			// Center slider
			picSlider.Left = this.Width/2 - picSlider.Width/2;
			MoveSlider();

			// Repaint control
			Invalidate();
		}

		protected override bool ProcessCmdKey(ref Message m, Keys keyData)
		{
			// Up and Down are reported as handled here without reaching the base class; the value
			// change for them happens in AVFader_PreviewKeyDown.
			bool FilterKeys = false;
			if (keyData == Keys.Down || keyData == Keys.Up) { FilterKeys = true; } 
			if (FilterKeys == true) return true; 
			return base.ProcessCmdKey(ref m, keyData);
		}

		private void AVFader_PreviewKeyDown(object sender, System.Windows.Forms.PreviewKeyDownEventArgs e)
		{
			// Works on _value rather than Value, so Up and PageUp always move the thumb upward,
			// even when Inverted makes the public Value fall.
			if(e.KeyCode == Keys.Up || e.KeyCode == Keys.Prior)
			{
				if(_value < this.Maximum)
				{
					int newValue = _value;
					// With max 100, _value 99 and StepSmall 2, Up gives 101, which is clamped to
					// 100 below; at 100 the outer check skips the key and no ValueChanged is
					// raised.
					newValue += (e.KeyCode == Keys.Up?(int)_StepSmall:(int)_StepLarge);
					if(newValue > this.Maximum)
						newValue = this.Maximum;
					_value = newValue;
					MoveSlider();
				}
			}
			else if(e.KeyCode == Keys.Down || e.KeyCode == Keys.Next)
			{
				if(_value > this.Minimum)
				{
					int newValue = _value;
					
					newValue -= (e.KeyCode == Keys.Down?(int)_StepSmall:(int)_StepLarge);
					if(newValue < this.Minimum)
						newValue= this.Minimum;
					_value = newValue;
					MoveSlider();
				}
			}

		}

		private void AVFader_Leave(object sender, System.EventArgs e)
		{
			// Enter and Leave swap the border pen between black and the background colour; Refresh
			// repaints at once so the focus rectangle appears or vanishes immediately.
			this.penFocus.Color = this.BackColor;
			this.Refresh();
		}

		private void AVFader_Enter(object sender, System.EventArgs e)
		{
			this.penFocus.Color = Color.Black;
			this.Refresh();
		}

		private void picSlider_Click(object sender, System.EventArgs e)
		{
			// The thumb has TabStop false, so clicking it is what gives the control focus for
			// keyboard steps and the focus border.
			if(this.Focused == false)
				this.Focus();

		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint (e);
			// Clear the background
			e.Graphics.Clear(this.BackColor);

			// The 2-pixel track is centred horizontally and runs from half a thumb height down for
			// Height minus the thumb height, matching the thumb centre's range of travel.
			e.Graphics.FillRectangle(penSmallTick.Brush, this.Width/2 -1, picSlider.Height/2, 2,this.Height - picSlider.Height);
			e.Graphics.DrawRectangle(penFocus,0,0,this.Width-1,this.Height-1);
				
		}
		#endregion

		private void picSlider_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			_dragModeEnabled = true;
			_startDragPoint = new Point(e.X,e.Y);
			// MouseDownThumb fires on every press, after drag mode is switched on.
			if(this.MouseDownThumb  != null)this.MouseDownThumb(this,new System.EventArgs());
		}

		private void picSlider_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if(_dragModeEnabled)
			{
				// e.Y is measured inside the thumb, which moves with the pointer, so delta is the
				// offset from the grab point and the thumb follows the pointer.
				int delta = e.Y - _startDragPoint.Y;
				if(delta == 0)
					return;
				this.MoveSlider(delta);
			}
			else
			{
				// Outside a drag, moves are passed on with thumb-relative coordinates.
				if(this.MouseMoveThumb != null) this.MouseMoveThumb(this,e);
			}
		}

		private void picSlider_MouseEnter(object sender, System.EventArgs e)
		{
			if(this.MouseEnterThumb != null)this.MouseEnterThumb(this,e);
		}

		private void picSlider_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			_dragModeEnabled = false;
		}

		/// <summary>
		/// Clamps the thumb inside the control: with Height 120, thumb height 30, Top 80 and delta
		/// 20, 80+30+20 reaches 120, so Top is set to 90.
		/// </summary>
		private void MoveSlider(int delta)
		{
			if(delta < 0)
			{
				if((picSlider.Top + delta) <= 0)
					picSlider.Top = 0;
				else
					picSlider.Top += delta;
			}
			else if(delta > 0)
			{
				if((picSlider.Top + picSlider.Height + delta) >= this.Height)
					picSlider.Top = this.Height - picSlider.Height;
				else
					picSlider.Top += delta;
			}
		
			CalculateSliderValue();
			
		}

		private void MoveSlider()
		{
			// This maps _value to a thumb position, with the maximum at the top. For example, min
			// 0, max 100, _value 50, Height 120 and a thumb height of 30 give HeightAvail 90 and
			// Top 45. ValueChanged is raised on every call, including from the constructor.
			// A range with Minimum equal to Maximum counts as 1, so the thumb rests at the bottom.
			int Span = Math.Max(1, this._maxValue - _minValue);
			float Percent = (float)(this._value - _minValue) / (float)Span;
			int HeightAvail = this.Height - picSlider.Height;
			picSlider.Top = HeightAvail - Convert.ToInt32(Percent*HeightAvail);
			if(ValueChanged != null)this.ValueChanged(this,new System.EventArgs());
		}
	
		private void CalculateSliderValue()
		{
			int heightAvail = this.Height - picSlider.Height;
			// Reverses MoveSlider with the top as Maximum: HeightAvail 90 and Top 45 give percent
			// 0.5, temp 50 for range 0..100, and _value 50; Top 0 gives Maximum and Top 90 gives
			// Minimum.
			float percent= (float)picSlider.Top / (float)heightAvail;
			int temp = Convert.ToInt32(percent*(_maxValue - _minValue));
			_value = _maxValue - temp;
			if(ValueChanged != null)this.ValueChanged(this,new System.EventArgs());
		}
	}
}
