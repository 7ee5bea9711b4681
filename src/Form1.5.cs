/*
 * A Windows Forms window that, on each repaint, draws a fixed column of sample GDI+ outlines with
 * one black 2-pixel pen. The shapes are a polyline, rectangle, polygon, arcs, pies, ellipses,
 * cardinal curves, a closed curve and a Bézier. Main runs the form, and its 192x574 client size
 * fits the drawing coordinates.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace GDIPlus
{
	/// <summary>
	/// Form1 の概要の説明です。
	/// </summary>
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Never assigned here, so Dispose skips it while it stays null.
		/// </summary>
		private System.ComponentModel.Container components = null;
		public static void Main()
		{
			System.Windows.Forms.Application.Run(new Form1());
		}

		public Form1()
		{
			InitializeComponent();
		}
		protected override void Dispose(bool disposing)
		{
			if( disposing && components!=null )
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows フォーム デザイナで生成されたコード
		private void InitializeComponent()
		{
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(192, 574);
			this.Name = "Form1";
			this.Text = "Form1";

		}
		#endregion

		/// <summary>
		/// The pen is created and disposed within each call, so nothing is kept between paints.
		/// </summary>
		protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
		{
			Graphics g = e.Graphics;
			Pen myPen = new Pen(Color.Black,2.0f);

			//直線
			Point[] ptsLines = new Point[]{
											  new Point(10,10), new Point(50,30),new Point(100,20),new Point(150,50)
											  };
			//折れ線
			g.DrawLines(myPen, ptsLines);
			g.DrawRectangle(myPen,10,40,70,40); //Rectangle

			//多角形の描画
			Point[] ptsPolygon = new Point[]{
												new Point(10,90), new Point(80,150),
												new Point(150,120), new Point(70,180),new Point(20,160)
											};
			g.DrawPolygon(myPen, ptsPolygon);

			////円弧の描画
			g.DrawArc(myPen,0,130,80,80,30,90);
			////描画するオブジェクトの矩形 (x,y,width,heitght) 始点(時計回り) 回転角度;
			g.DrawArc(myPen,80,180,100,100,180,120);
			////円弧と中央の位置に線を引く。
			g.DrawPie(myPen,0,180,80,80,30,90);
			// Adds the two radii to the arc; the 80,230,100,100 box centres at (130,280), sweeping
			// 120 degrees clockwise from 180.
			g.DrawPie(myPen,80,230,100,100,180,120);
			// A 50x50 box gives a radius-25 circle.
			g.DrawEllipse(myPen,10,290,50,50); //円 Ellipse  矩形に内接する円を形成
			g.DrawEllipse(myPen,80,290,100,50); //楕円 Ellipse

			//自由曲線の描画
			Point[] ptsCurve = new Point[]{
											 new Point(10,350), new Point(50,370),
											 new Point(100,360), new Point(150,390)
										  };
			g.DrawCurve(myPen,ptsCurve);

			////二つめのカーブを描く(張力 1.3)
			Point[] ptsCurve2 = new Point[]{
											  new Point(10,370), new Point(50,390),
											  new Point(100,380), new Point(150,410)
										   };
			// Tension 1.3 bends more than the default 0.5.
			g.DrawCurve(myPen,ptsCurve2,1.3f);

			//自由曲線(閉じる)
			Point[] ptsClosedCurve = new Point[]{
													new Point(10,390), new Point(80,450),
													new Point(150,420), new Point(70,480),
													new Point(20,460)
												};
			g.DrawClosedCurve(myPen,ptsClosedCurve);

			//ベジエ曲線
			Point ptStartLine = new Point(10,520);
			Point [] ptsControl = new Point[]{
												 new Point(60,430),new Point(120,570)
											 };
			Point ptEndLine =new Point(150,520);
			////始点、制御点(二つ)、終点
			g.DrawBezier(myPen, ptStartLine, ptsControl[0],ptsControl[1],ptEndLine);
			// Only the pen is disposed; the event owns the Graphics.
			myPen.Dispose();

		}
	}
}
