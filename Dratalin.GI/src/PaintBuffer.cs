using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;


namespace Dratalin.GI
{
	/// <summary>
	/// Summary description for PaintBuffer.
	/// </summary>
	internal class PaintBuffer
	{
		/// <summary>
		/// The graphics being drawn into a graphics buffer 
		/// (bitmap based)
		/// </summary>		
		private Graphics m_bufferedGraphics;

		/// <summary>
		/// The graphics target of where the graphics will 
		/// be written to when Flush() is executed
		/// </summary>
		private Graphics m_targetGraphics;

		/// <summary>
		/// The gdi+ rectangle that represents the "drawing rectangle"
		/// </summary>
		private Rectangle m_drawingRectangle;

		/// <summary>
		/// The bitmap that will be drawn onto by the buffered graphics, it will
		/// then be transfered to the m_targetGraphics when Flush() is 
		/// performed
		///
		/// This will be null if drawingRectangle.Width or drawingRectangle.Height
		/// is 0
		/// </summary>
		private Bitmap m_bitmap;

		/// <summary>
		/// The PaintEventArgs contain the information about the graphical 
		/// context that needs to be painted in response to either a 
		/// OnPaint or OnPaintBackground event, this information
		/// is passed to us through the e parameter.  The drawing rectangle 
		/// tells us the rectangle (in client coordiantes) that we need to 
		/// draw within
		/// </summary>
		/// <param name="e">PaintEventArgs tell us a paint request to our client.</param>
		public PaintBuffer(PaintEventArgs e, System.Drawing.Rectangle drawingRectangle)
		{
			// get the  graphics from e
			m_targetGraphics				=		e.Graphics;
			// get the drawingRectangle
			m_drawingRectangle	=		drawingRectangle;

			// A bitmap cannot be created with a zero or negative size, so in that case drawing
			// goes straight to the target without buffering.
			if(m_drawingRectangle.Width > 0 && m_drawingRectangle.Height > 0)
			{
				// The bitmap covers only the drawing rectangle; Flush places it at the rectangle's
				// X and Y.
				m_bitmap = new Bitmap(m_drawingRectangle.Width, m_drawingRectangle.Height);
				m_bufferedGraphics = Graphics.FromImage(m_bitmap);
			}
			else
				m_bufferedGraphics = m_targetGraphics;
		}

		/// <summary>
		/// The Graphics contain the information about the graphical 
		/// context that will be painted to, the drawing rectangle 
		/// tells us the rectangle (in client coordiantes) that we need to 
		/// draw within
		/// </summary>
		/// <param name="g">The graphics object we are writing to.</param>
		public PaintBuffer(Graphics g, System.Drawing.Rectangle drawingRectangle)
		{
			// get the  graphics from g
			m_targetGraphics				=		g;
			// get the drawingRectangle
			m_drawingRectangle	=		drawingRectangle;

			if(m_drawingRectangle.Width > 0 && m_drawingRectangle.Height > 0)
			{
				m_bitmap = new Bitmap(m_drawingRectangle.Width, m_drawingRectangle.Height);
				m_bufferedGraphics = Graphics.FromImage(m_bitmap);
			}
			else
				m_bufferedGraphics = m_targetGraphics;
		}

		/// <summary>
		/// Returns the Graphics object we have created to paint within it
		/// </summary>
		public Graphics Graphics
		{
			// The Graphics object drawn into by the caller: the bitmap's Graphics, or the target
			// itself when there is no bitmap.
			get
			{
				return m_bufferedGraphics;
			}
			set
			{
				m_bufferedGraphics = value;
			}
		}

		/// <summary>
		/// Take the graphics that you have written to, and Draw them to the 
		/// target graphics.  Then get rid of your graphics
		/// </summary>
		public void Flush()
		{
			// Without a bitmap the drawing already went to the target, so there is nothing to copy
			// and nothing is disposed here.
			if(m_bitmap != null && m_targetGraphics != null)
			{
				// blit the image to the targetGraphics
				m_targetGraphics.DrawImage(m_bitmap,m_drawingRectangle.X,m_drawingRectangle.Y);

				// The target Graphics belongs to the caller and must not be disposed here.
				if(m_bufferedGraphics != m_targetGraphics)
					m_bufferedGraphics.Dispose();

				// After Flush the bitmap and its Graphics are disposed, so the buffer cannot be
				// drawn into or flushed again.
				m_bitmap.Dispose();
			}
		}

		/// <summary>
		/// Take the graphics that you have written to, and Draw them to the 
		/// target graphics.  Then get rid of your graphics
		///
		/// This form is used when the target graphics object does not have
		/// clipping set correctly, and the buffer graphics may be clipped
		/// to window limits.
		/// </summary>
		public void Flush(Graphics targetGraphics)
		{
			if(m_bitmap != null && targetGraphics != null)
			{
				// blit the image to the targetGraphics
				targetGraphics.DrawImage(m_bitmap,m_drawingRectangle.X,m_drawingRectangle.Y);

				if(m_bufferedGraphics != targetGraphics)
					m_bufferedGraphics.Dispose();

				m_bitmap.Dispose();
			}
		}
	}
}
