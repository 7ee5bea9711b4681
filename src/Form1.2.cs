/*
 * Shows a shape made of two overlapping ellipses, built once on load into a path and a matching
 * region. Each mouse move hit-tests the pointer against the region, stores the result in a flag
 * and repaints at once, so the shape is filled red while the pointer is inside it and blue
 * otherwise.
 */
using System;

namespace GDIPlus
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		private System.ComponentModel.Container components = null;
		private System.Drawing.Drawing2D.GraphicsPath path1;
		private System.Drawing.Region region1;
		private bool enterFlag;
		private bool hitFlag;

		public static void Main()
		{
			System.Windows.Forms.Application.Run(new Form1());
		}

		public Form1()
		{
			path1 = new System.Drawing.Drawing2D.GraphicsPath();
			region1 = new System.Drawing.Region();
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		private void InitializeComponent() 
		{
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(176, 86);
			this.Name = "Form1";
			this.Text = "Form1";
		}
		#endregion
		protected override void OnLoad(EventArgs e) 
		{
			enterFlag = false;
			hitFlag = false;
			
			path1.StartFigure();
			// Flat ellipse spanning x 10 to 160 and y 30 to 50, crossed by a circle spanning x 55
			// to 115 and y 10 to 70.
			path1.AddEllipse(10,30,150,20);
			path1.CloseFigure();
			path1.StartFigure();
			path1.AddEllipse(55,10,60,60);
			path1.CloseFigure();
			// A new Region is infinite, so without emptying it first the union would cover every
			// point and every move would count as a hit.
			region1.MakeEmpty();
			region1.Union(path1);

			this.SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint,true); 
			// Ignore background erase, get rid of "blinking"
			this.SetStyle(System.Windows.Forms.ControlStyles.UserPaint,true); 
			// Handle own painting instead letting the OS do it for you
			this.SetStyle(System.Windows.Forms.ControlStyles.DoubleBuffer,true);
			// Stop "blinking" on some controls

		}

		
		protected override void OnMouseMove(System.Windows.Forms.MouseEventArgs e) 
		{
			// Is pointer within the region 'path1'?
			if(region1.IsVisible(e.Location))
				hitFlag = true;
			else
			{
				hitFlag = false;
			}
			// Update after Invalidate paints right away, so the colour follows the pointer without
			// waiting for the message queue.
			this.Invalidate();
			this.Update();
		}

		protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
		{
			if(hitFlag)
				e.Graphics.FillPath(System.Drawing.Brushes.Red, path1);
			else
				e.Graphics.FillPath(System.Drawing.Brushes.Blue, path1);
		}
	}
}
