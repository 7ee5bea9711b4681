/*
 * Paints two red sheared squares on the form. Each square starts as a 50-by-50 rectangle centred
 * on the origin in one GraphicsPath, is moved by a Matrix of shears followed by an appended
 * translation, and is drawn; the path and matrix are reset and reused between squares.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace GDIPlus
{
	/// <summary>
	/// Draws sheared rectangles using a transformation matrix
	/// </summary>
	public partial class Form1 : Form
	{
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Main entry point for the application.
		/// </summary>
		public static void Main()
		{
			Application.Run(new Form1());
		}

   		public Form1()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Dispose of the application resources
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(192, 182);
			this.Name = "Form1";
			this.Text = "Form1";
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			Graphics g = e.Graphics;

			Pen redPen = new Pen(Color.Red, 5);

			Matrix xfrm = new Matrix();
			GraphicsPath path = new GraphicsPath();

			g.ResetTransform();
			xfrm.Reset();
			// An x shear of 0.5 moves corner (25, 25) to (37.5, 25); the appended translation then
			// puts it at (122.5, 60).
			xfrm.Shear(0.5f, 0.0f);
			path.AddRectangle(new Rectangle(-25, -25, 50, 50));
			xfrm.Translate(85, 35, MatrixOrder.Append);
			path.Transform(xfrm);
			g.DrawPath(redPen, path);
			// Without clearing, the second transform would apply again to this already-moved
			// rectangle.
			path.Reset();

			xfrm.Reset();
			xfrm.Shear(0.5f, 0.0f);
			// Appending the y shear applies it after the x shear, so (37.5, 25) becomes (37.5,
			// 43.75).
			xfrm.Shear(0.0f, 0.5f, MatrixOrder.Append);
			xfrm.Translate(85, 115, MatrixOrder.Append);
			path.AddRectangle(new Rectangle(-25, -25, 50, 50));
			path.Transform(xfrm);
			g.DrawPath(redPen, path);

			path.Dispose();
			xfrm.Dispose();
			redPen.Dispose();
		}
	}
}
