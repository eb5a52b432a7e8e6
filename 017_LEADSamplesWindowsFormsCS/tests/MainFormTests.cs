/*
 * Drives the sample's main form in-process with xUnit. Each test gets a fresh, shown form whose
 * picture box holds a 40 by 30 image: red in the top ten rows and blue below. The form is closed
 * after each test. Handlers and fields are private, so they are reached by reflection, and each
 * handler is invoked as a click would invoke it. Modal dialogs are answered from an
 * Application.Idle handler, because ShowDialog blocks the test until the dialog closes.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using LEAD.Drawing.Imaging.ImageProcess;
using Xunit;
using LEADPictureBox = LEAD.Windows.Forms.PictureBox;

public class MainFormTests : IDisposable
{
    const BindingFlags Private = BindingFlags.Instance | BindingFlags.NonPublic;
    readonly Form form = new LEAD.Samples.Windows.Forms.CS.MainForm();
    readonly LEADPictureBox box;

    public MainFormTests()
    {
        form.Show();
        box = (LEADPictureBox)Field(form, "pictureBox");
        Bitmap bitmap = new Bitmap(40, 30);
        using (Graphics graphics = Graphics.FromImage(bitmap))
        {
            graphics.Clear(Color.Blue);
            graphics.FillRectangle(Brushes.Red, 0, 0, 40, 10);
        }
        box.Image = bitmap;
    }

    public void Dispose()
    {
        form.Close();
    }

    static object Field(object owner, string name)
    {
        return owner.GetType().GetField(name, Private).GetValue(owner);
    }

    void Click(string handler)
    {
        form.GetType().GetMethod(handler, Private).Invoke(form, new object[] { null, EventArgs.Empty });
    }

    /// <summary>Runs a menu command and, each time a modal window of the next step's type comes up
    /// in it, answers it with that step.</summary>
    void Answering(string handler, params Tuple<string, Action<Form>>[] steps)
    {
        int next = 0;
        // This runs on each idle pass of the message loop that ShowDialog pumps. It looks only at
        // the most recently opened form and answers it when that form is visible and its type name
        // matches the next step. Each step is therefore used once, in order.
        EventHandler idle = (sender, e) =>
        {
            Form top = Application.OpenForms[Application.OpenForms.Count - 1];
            if (next < steps.Length && top.Visible && top.GetType().Name == steps[next].Item1)
                steps[next++].Item2(top);
        };
        Application.Idle += idle;
        try
        {
            Click(handler);
        }
        finally
        {
            Application.Idle -= idle;
        }
        // The test fails if any expected dialog never came up, for example when a command finished
        // without showing its dialog.
        Assert.Equal(steps.Length, next);
    }

    static Tuple<string, Action<Form>> Step(string type, Action<Form> answer)
    {
        return Tuple.Create(type, answer);
    }

    static Action<Form> Enter(params string[] fieldsAndTexts)
    {
        return dialog =>
        {
            for (int i = 0; i < fieldsAndTexts.Length; i += 2)
                ((Control)Field(dialog, fieldsAndTexts[i])).Text = fieldsAndTexts[i + 1];
            ((Button)Field(dialog, "buttonOk")).PerformClick();
        };
    }

    static Action<Form> Pick(string entry)
    {
        return dialog =>
        {
            ComboBox list = (ComboBox)Field(dialog, "comboBox1");
            // IndexOf gives -1 for text that is not in the list, and setting -1 clears the
            // selection.
            list.SelectedIndex = list.Items.IndexOf(entry);
            ((Button)Field(dialog, "buttonOk")).PerformClick();
        };
    }

    void AssertBoxShows(Image expected)
    {
        for (int y = 0; y < expected.Height; y++)
            for (int x = 0; x < expected.Width; x++)
                Assert.Equal(((Bitmap)expected).GetPixel(x, y), Pixel(x, y));
    }

    Color Pixel(int x, int y)
    {
        return ((Bitmap)box.Image).GetPixel(x, y);
    }

    [Fact]
    public void CancelSitsInTheBottomRightCornerAfterStart()
    {
        Control cancel = (Control)Field(form, "buttonCancel");
        // Cancel's right and bottom edges must equal the client size, so the button touches the
        // corner with no margin.
        Assert.Equal(form.ClientSize, new Size(cancel.Right, cancel.Bottom));
    }

    [Fact]
    public void FlipTurnsTheImageUpsideDown()
    {
        Click("menuImageFlip_Click");
        // A vertical flip moves the red band from rows 0 to 9 down to rows 20 to 29. The top-left
        // pixel therefore turns blue and the pixel in row 29 turns red.
        Assert.Equal(Color.Blue.ToArgb(), Pixel(0, 0).ToArgb());
        Assert.Equal(Color.Red.ToArgb(), Pixel(0, 29).ToArgb());
    }

    [Fact]
    public void ResizeTakesTheSizeFromItsDialog()
    {
        Answering("menuImageResize_Click", Step("ResizeDialog", Enter("textBox1", "20", "textBox2", "15")));
        Assert.Equal(new Size(20, 15), box.Image.Size);
    }

    [Fact]
    public void InvertChangesEveryColour()
    {
        Click("menuColorInvert_Click");
        // Red (255, 0, 0) inverts to (0, 255, 255), because each channel is subtracted from 255.
        Assert.Equal(Color.FromArgb(0, 255, 255).ToArgb(), Pixel(0, 0).ToArgb());
    }

    [Fact]
    public void ValueOutOfRangeIsRefusedAndKeepsTheImage()
    {
        Image before = box.Image;
        // The first step enters 65, which the test expects the dialog to refuse with a message
        // box. Closing that box returns to the same dialog, so the third step cancels it, and the
        // image must then be the very same object.
        Answering("menuImageEffectsMosaic_Click",
            Step("AutoTrimDialog", Enter("textBox1", "65")),
            Step("MessageBoxForm", box => box.Close()),
            Step("AutoTrimDialog", dialog => ((Button)Field(dialog, "buttonCancel")).PerformClick()));
        Assert.Same(before, box.Image);
    }

    [Fact]
    public void CancelStopsTheRunningCommand()
    {
        Image before = box.Image;
        ImageProcessing processing = (ImageProcessing)Field(form, "m_imageProcessing");
        // OnProgress is raised while the command is running, so the cancel at 50 percent lands
        // before the command finishes. The old image must remain and the progress bar must be back
        // at 0.
        processing.OnProgress += (sender, e) => { if (e.Percentage == 50) Click("buttonCancel_Click"); };
        Click("menuColorInvert_Click");
        Assert.Same(before, box.Image);
        Assert.Equal(0, ((ProgressBar)Field(form, "progressBar")).Value);
    }

    [Fact]
    public void EscapeOnThePictureBoxStopsTheRunningCommand()
    {
        Image before = box.Image;
        ImageProcessing processing = (ImageProcessing)Field(form, "m_imageProcessing");
        processing.OnProgress += (sender, e) => { if (e.Percentage == 50) typeof(Control).GetMethod("OnKeyPress", Private).Invoke(box, new object[] { new KeyPressEventArgs((char)Keys.Escape) }); };
        Click("menuColorInvert_Click");
        Assert.Same(before, box.Image);
    }

    [Fact]
    public void FilterDialogEntriesApplyTheFiltersTheyName()
    {
        Image before = box.Image;
        SpatialFilter sobel = new SpatialFilter();
        sobel.SetType(SpatialFilter.Type.SobelVertical);
        // "Vertical" is the first entry in the Sobel list and "5x5" the second in the Erosion
        // list. Each result must match, pixel by pixel, what ImageProcessing gives for that named
        // filter on the original image.
        Answering("menuImageSpatialFiltersSobel_Click", Step("GradientDialog", Pick("Vertical")));
        AssertBoxShows(new ImageProcessing().Spatial(before, sobel, null));

        box.Image = before;
        BinaryFilter erosion = new BinaryFilter();
        erosion.SetType(BinaryFilter.Type.B5_5);
        Answering("menuImageBinaryFilterErosion_Click", Step("GradientDialog", Pick("5x5")));
        AssertBoxShows(new ImageProcessing().Binary(before, erosion, null));
    }

    [Fact]
    public void StretchModeIsSetAndChecked()
    {
        Click("menuViewModeStretch_Click");
        Assert.Equal(LEADPictureBox.PictureBoxSizeMode.StretchImage, box.SizeMode);
        Assert.True(((MenuItem)Field(form, "menuViewModeStretch")).Checked);
    }

    [Fact]
    public void AboutOpensTheAboutDialog()
    {
        Answering("menuHelpAbout_Click", Step("AboutDialog", dialog => dialog.Close()));
    }
}
