/*
 * Drives RubberBand and the LEAD PictureBox by calling their mouse handlers directly, without a
 * window. Drag attaches a band to a 200 by 100 owner, enables one button, and replays a press, a
 * move and a release, collecting every OnTracking event. The tests check the event order and
 * rectangles, which buttons are tracked, zooming on a left drag, and how the image sets the source
 * rectangle, the size and the painting.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using LEAD.Windows.Forms;
using Xunit;

public class RubberBandTests
{
    class Owner : Control
    {
        public void Down(MouseButtons b, int x, int y) { OnMouseDown(new MouseEventArgs(b, 1, x, y, 0)); }
        public void MoveTo(MouseButtons b, int x, int y) { OnMouseMove(new MouseEventArgs(b, 0, x, y, 0)); }
        public void Up(MouseButtons b, int x, int y) { OnMouseUp(new MouseEventArgs(b, 1, x, y, 0)); }
    }

    static List<RubberBandEventArgs> Drag(MouseButtons enabled, MouseButtons pressed, int toX, int toY)
    {
        Owner owner = new Owner { Size = new Size(200, 100) };
        RubberBand band = new RubberBand { OwnerDraw = true, Owner = owner, ClipRectangle = new Rectangle(0, 0, 200, 100) };
        // Turns Enabled on for that button and stores the options back through the indexer.
        RubberBandButtonOptions options = band[enabled];
        options.Enabled = true;
        band[enabled] = options;
        List<RubberBandEventArgs> seen = new List<RubberBandEventArgs>();
        band.OnTracking += (sender, e) => seen.Add(e);
        owner.Down(pressed, 10, 20);
        owner.MoveTo(pressed, 60, 50);
        owner.Up(pressed, toX, toY);
        return seen;
    }

    [Fact]
    public void DragGivesStartTrackingEndInClientCoordinates()
    {
        List<RubberBandEventArgs> seen = Drag(MouseButtons.Right, MouseButtons.Right, 60, 50);
        Assert.Equal(new[] { RubberBandEventArgs.TrackingStatus.Start, RubberBandEventArgs.TrackingStatus.Tracking, RubberBandEventArgs.TrackingStatus.End },
            seen.ConvertAll(e => e.Status).ToArray());
        // Start is reported at the press point with zero size. End spans from (10, 20) to the
        // release at (60, 50): width 60 - 10 = 50, height 50 - 20 = 30.
        Assert.Equal(new Rectangle(10, 20, 0, 0), seen[0].Rectangle);
        Assert.Equal(new Rectangle(10, 20, 50, 30), seen[2].Rectangle);
        Assert.Equal(MouseButtons.Right, seen[2].Button);
    }

    [Fact]
    public void DisabledOrUnknownButtonsAreNotTracked()
    {
        // Neither a left press nor XButton1 is tracked while only Right is enabled, so neither
        // produces any event.
        Assert.Empty(Drag(MouseButtons.Right, MouseButtons.Left, 60, 50));
        Assert.Empty(Drag(MouseButtons.Right, MouseButtons.XButton1, 60, 50));
    }

    [Fact]
    public void DefaultPictureBoxZoomsOnALeftDragAndIgnoresARightDrag()
    {
        LEAD.Windows.Forms.PictureBox box = new LEAD.Windows.Forms.PictureBox { Size = new Size(100, 100), AutoScroll = false };
        box.Image = new Bitmap(100, 100);
        // Right goes first: the check at the top of the second pass shows that the right drag left
        // Zoom at 1.0.
        foreach (MouseButtons button in new[] { MouseButtons.Right, MouseButtons.Left })
        {
            Assert.Equal(1.0, box.Zoom);
            foreach (string name in new[] { "OnMouseDown", "OnMouseMove", "OnMouseUp" })
            {
                // Each drag presses at (10, 10) and moves and releases at (60, 60), a 50 by 50 box
                // in the 100 by 100 view.
                int at = name == "OnMouseDown" ? 10 : 60;
                typeof(Control).GetMethod(name, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic)
                    .Invoke(box, new object[] { new MouseEventArgs(button, 1, at, at, 0) });
            }
        }
        Assert.True(box.Zoom > 1.5, box.Zoom.ToString());
    }

    [Fact]
    public void ImageSetterSetsSourceRectangleAndAutoSize()
    {
        LEAD.Windows.Forms.PictureBox box = new LEAD.Windows.Forms.PictureBox();
        box.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.AutoSize;
        box.Image = new Bitmap(120, 80);
        // In AutoSize mode the image sets both the whole-image source rectangle and the control's
        // size.
        Assert.Equal(new Rectangle(0, 0, 120, 80), box.SourceRectangle);
        Assert.Equal(new Size(120, 80), box.Size);
        box.Image = null;
        Assert.Equal(Rectangle.Empty, box.SourceRectangle);
    }

    [Fact]
    public void PaintDrawsTheImageAndErasesOnlyAroundIt()
    {
        LEAD.Windows.Forms.PictureBox box = new LEAD.Windows.Forms.PictureBox { Size = new Size(100, 100), BackColor = Color.Blue, AutoScroll = false };
        Bitmap image = new Bitmap(50, 50);
        using (Graphics g = Graphics.FromImage(image)) g.Clear(Color.Red);
        box.Image = image;
        Bitmap shot = new Bitmap(100, 100);
        box.DrawToBitmap(shot, new Rectangle(0, 0, 100, 100));
        // Colors are compared as ARGB because Color equality also compares whether a color is a
        // named one; (25, 25) lies inside the 50 by 50 image and (75, 75) outside it.
        Assert.Equal(Color.Red.ToArgb(), shot.GetPixel(25, 25).ToArgb());
        Assert.Equal(Color.Blue.ToArgb(), shot.GetPixel(75, 75).ToArgb());
    }
}
