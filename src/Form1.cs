/*
 * Paints a demo of GDI+ transforms as four rows of three 50-unit squares, with a red untransformed
 * square leading each row. The top row moves squares by translation alone, the next two rotate and
 * scale through the Graphics transform, reset between squares, and the bottom row repeats that by
 * transforming a GraphicsPath with a Matrix.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace GDIPlus {
	public partial class Form1 : System.Windows.Forms.Form {
		private System.ComponentModel.Container components = null;
		public static void Main() {
			Application.Run(new Form1());
		}
		public Form1() {
			InitializeComponent();
		}
		protected override void Dispose( bool disposing ) {
			if( disposing )
				if( components != null )
					components.Dispose();
			
			base.Dispose( disposing );
		}
		private void InitializeComponent() {
			this.AutoScaleBaseSize = new System.Drawing.Size( 5, 12 );
			this.ClientSize = new System.Drawing.Size( 192, 334 );

			this.Name = "Form1";
			this.Text = "Form1";
		}
		protected override void OnPaint(PaintEventArgs e) {
           Graphics g = e.Graphics;

           // Create a red pen and a blue pen.
           Pen redPen = new Pen( Color.Red, 5 );
           Pen bluePen = new Pen( Color.Blue, 5 );

           // Draw to the form using methods and properties of the Graphics object. 
           g.DrawRectangle( redPen, 0, 0, 50, 50 );
           g.ResetTransform();
           g.TranslateTransform( 60, 0 );
           g.DrawRectangle( bluePen, 0, 0, 50, 50 );
           g.ResetTransform();
           g.TranslateTransform( 120, 0 );
           g.DrawRectangle( bluePen, 0, 0, 50, 50 );
           g.ResetTransform();

           // The square is drawn centered on the origin, so translating by (25, 95) puts its
           // corners at (0, 70) and (50, 120), and later rotations and scales pivot on its middle.
           g.TranslateTransform( 25, 95 );
           g.DrawRectangle( redPen, -25, -25, 50, 50 );
           g.ResetTransform();

           g.RotateTransform( 22.5F );
           // Append applies the translation after the rotation, so the square turns about its own
           // center and then moves to (85, 95); the default prepend order would rotate it around
           // the form's corner.
           g.TranslateTransform( 85, 95, MatrixOrder.Append );
           g.DrawRectangle( bluePen, -25, -25, 50, 50 );
           g.ResetTransform();

           g.RotateTransform( 45F );
           g.TranslateTransform( 145, 95, MatrixOrder.Append );
           g.DrawRectangle( bluePen, -25, -25, 50, 50 );
           g.ResetTransform();

           g.TranslateTransform( 25, 185 );
           g.DrawRectangle( redPen, -25, -25, 50, 50 );
           g.ResetTransform();

           // A side of 50 scales to 62.5 here and to 20 with 0.4 below, staying centered on the
           // target point.
           g.ScaleTransform( 1.25F, 1.25F );
           g.RotateTransform( 22.5F, MatrixOrder.Append );
           g.TranslateTransform( 85, 185, MatrixOrder.Append );
           g.DrawRectangle( bluePen, -25, -25, 50, 50 );
           g.ResetTransform();

           g.ScaleTransform( 0.4F, 0.4F );
           g.RotateTransform( 45F, MatrixOrder.Append );
           g.TranslateTransform( 145, 185, MatrixOrder.Append );
           g.DrawRectangle( bluePen, -25, -25, 50, 50 );

           GraphicsPath path = new GraphicsPath();
           Matrix matrix = new Matrix();

           // Clearing the Graphics transform keeps the leftover 0.4 scale from shrinking the path
           // squares.
           g.ResetTransform();
           matrix.Reset();
           matrix.Translate( 25, 275 );

           path.AddRectangle( new Rectangle( -25, -25, 50, 50 ) );
           path.Transform( matrix );

           g.DrawPath( redPen, path );
           // Emptying the path and matrix keeps earlier rectangles and transforms out of the next
           // square.
           path.Reset();
           matrix.Reset();

           matrix.Scale( 1.25F, 1.25F );
           matrix.Rotate( 22.5F, MatrixOrder.Append );
           matrix.Translate( 85, 275, MatrixOrder.Append );

           path.AddRectangle( new Rectangle( -25, -25, 50, 50 ) );
           path.Transform( matrix );

           g.DrawPath( bluePen, path );
           path.Reset();
           matrix.Reset();

           matrix.Scale( .4F, .4F );
           matrix.Rotate( 45F, MatrixOrder.Append );
           matrix.Translate( 145, 275, MatrixOrder.Append );

           path.AddRectangle( new Rectangle( -25, -25, 50, 50 ) );
           path.Transform( matrix );
           g.DrawPath( bluePen, path );

           matrix.Dispose();
           path.Dispose();
           bluePen.Dispose();
           redPen.Dispose();
        }
	}
}
