extern alias Transform;
extern alias HitTest;
extern alias Paths;
extern alias Shear;
extern alias Shapes;

using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

public class DrawingTests
{
	static readonly int Red = Color.Red.ToArgb();
	static readonly int Blue = Color.Blue.ToArgb();
	static readonly int Black = Color.Black.ToArgb();
	static readonly int White = Color.White.ToArgb();

	// Calls one of the form's own protected handlers, such as OnPaint or OnMouseMove.
	static void Raise(Form form, string handler, System.EventArgs e)
	{
		typeof(Control).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance)
			.Invoke(form, new object[] { e });
	}

	// Paints the form, as Main creates it, onto a white bitmap through its own OnPaint.
	static Bitmap Paint(Form form)
	{
		Bitmap bmp = new Bitmap(form.ClientSize.Width, form.ClientSize.Height);
		using (Graphics g = Graphics.FromImage(bmp))
		{
			g.Clear(Color.White);
			Raise(form, "OnPaint", new PaintEventArgs(g, form.ClientRectangle));
		}
		return bmp;
	}

	static int At(Bitmap bmp, int x, int y)
	{
		return bmp.GetPixel(x, y).ToArgb();
	}

	[Fact]
	public void TransformMovesTurnsAndResizesSquares()
	{
		Bitmap bmp = Paint(new Transform::GDIPlus.Form1());
		// Row at y 0: the red square, then the blue ones moved by 60 and 120.
		Assert.Equal(Red, At(bmp, 0, 25));
		Assert.Equal(Blue, At(bmp, 60, 25));
		Assert.Equal(Blue, At(bmp, 120, 25));
		// Row at y 95: the square turned 45 degrees about its centre (145,95) reaches above the
		// unturned top edge (y 70) and leaves the unturned left edge (x 120) blank.
		Assert.Equal(Blue, At(bmp, 145, 62));
		Assert.Equal(White, At(bmp, 120, 95));
		// Row at y 275: the path moved by the Matrix, and its small turned square's left corner.
		Assert.Equal(Red, At(bmp, 0, 275));
		Assert.Equal(Blue, At(bmp, 132, 275));
		Assert.Equal(White, At(bmp, 145, 275));
	}

	[Fact]
	public void HitTestPaintsTheShapeInTheHitColourWhileThePointerIsOverIt()
	{
		using (Form form = new HitTest::GDIPlus.Form1())
		{
			form.Show();
			Raise(form, "OnMouseMove", new MouseEventArgs(MouseButtons.None, 0, 20, 40, 0));
			Assert.Equal(Red, At(Paint(form), 20, 40));
			Raise(form, "OnMouseMove", new MouseEventArgs(MouseButtons.None, 0, 5, 5, 0));
			Assert.Equal(Blue, At(Paint(form), 20, 40));
		}
	}

	[Fact]
	public void PathsClosesOnlyTheFirstZ()
	{
		Bitmap bmp = Paint(new Paths::GDIPlus.Form1());
		Assert.Equal(Red, At(bmp, 10, 105));
		Assert.Equal(White, At(bmp, 10, 175));
	}

	[Fact]
	public void ShearLeansBothSquares()
	{
		Bitmap bmp = Paint(new Shear::GDIPlus.Form1());
		// The first square's left edge runs from (47.5,10) to (72.5,60); an upright one would stand at x 60.
		Assert.Equal(Red, At(bmp, 50, 15));
		Assert.Equal(White, At(bmp, 60, 15));
		// The second square's corner (25,25) lands at (122.5,158.75).
		Assert.Equal(Red, At(bmp, 122, 158));
	}

	[Fact]
	public void ShapesDrawsRectangleAndCircleInBlack()
	{
		Bitmap bmp = Paint(new Shapes::GDIPlus.Form1());
		Assert.Equal(Black, At(bmp, 10, 60));
		Assert.Equal(Black, At(bmp, 10, 315));
	}
}
