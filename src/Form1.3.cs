using System.Drawing;
using System.Drawing.Drawing2D;
using System.ComponentModel;
using System.Windows.Forms;

namespace GDIPlus
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		private System.ComponentModel.Container components = null;
		public static void Main()
		{
			Application.Run(new Form1());
		}

		public Form1()
		{
			InitializeComponent();
		}
	
		protected override void Dispose( bool disposing )
		{
			if( disposing )
				if (components != null)
					components.Dispose();

			base.Dispose(disposing);

		}
		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(216, 382);
			this.Name = "Form1";
			this.Text = "Form1";
		}
		#endregion

		protected override void OnPaint ( PaintEventArgs e ) 
		{
			//Draw using the Graphics object from the e parmeter
			Graphics g = e.Graphics;

			//Create a GraphicsPath object to define the 
			//shape we wish to draw
			GraphicsPath objPath = new GraphicsPath();

			//Draw a line
			objPath.StartFigure();
			objPath.AddLine(10, 10, 100, 10);
			objPath.CloseFigure();
				
			//Draw an arc starting at 150,10 with a height 
			//and width of 50 pixels, start angle is -90 degrees
			//sweeping to 90 degrees
			objPath.StartFigure();
			objPath.AddArc(150, 10, 50, 50, -90, 180);
			objPath.CloseFigure();
				
			//Draw a line
			objPath.StartFigure();
			objPath.AddLine(150, 60, 10, 60);
			objPath.CloseFigure();
				
			//These draw a z shape in different ways.
			objPath.StartFigure();
			objPath.AddLine(10, 80, 100, 80);
			// The arc begins at its top centre (175,80), so the path adds a straight segment from
			// the line's end (100,80) to it. The following line is joined the same way from the
			// arc's end (175,130).
			objPath.AddArc(150, 80, 50, 50, -90, 180);
			objPath.AddLine(150, 130, 10, 130);
			// Closing adds an edge from (10,130) back to (10,80). The next Z is left open, so it
			// has no such edge.
			objPath.CloseFigure();
				
			objPath.StartFigure();
			objPath.AddLine(10, 150, 100, 150);
			objPath.AddArc(150, 150, 50, 50, -90, 180);
			objPath.AddLine(150, 200, 10, 200);
				
			//Draw a rectangle
			objPath.StartFigure();
			// The rectangle is its own closed figure, so the following line starts a separate
			// figure.
			objPath.AddRectangle(new Rectangle(10, 220, 50, 50));
				
			//Draw a line and curve using four points
			objPath.AddLine(100, 250, 200, 250);
			objPath.CloseFigure();
			Point[] curvePoints = 
				{
					new Point(100, 350),
					new Point(133, 290),
					new Point(166, 360),
					new Point(200, 290)
				};
			objPath.StartFigure();
			objPath.AddLine(10, 320, 60, 320);
			// The curve is joined to the line by a straight segment from (60,320) to (100,350).
			objPath.AddCurve(curvePoints);
				
			//Draw path to screen
			Pen redPen = new Pen(Color.Red, 2);
			g.DrawPath(redPen, objPath);
			redPen.Dispose();
			objPath.Dispose();

		}
	}
}
