// Stand-in for the imaging toolkit's demo dialogs that the viewer opens: flip, brightness, contrast and gamma, each a small form returning its value.
using System.Drawing;
using System.Windows.Forms;
using Leadtools;
using Leadtools.Drawing;

/// <summary>Asks which way to flip: horizontal (left and right change places) or vertical.</summary>
public class FlipDialog : Form
{
    private readonly RadioButton _horizontal;

    public FlipDialog()
    {
        var layout = DialogLayout.Begin(this, "Spiegeln");
        _horizontal = new RadioButton { Text = "Horizontal", Checked = true, AutoSize = true };
        layout.Controls.Add(_horizontal);
        layout.Controls.Add(new RadioButton { Text = "Vertikal", AutoSize = true });
        DialogLayout.End(this, layout);
    }

    public bool Horizontal { get { return _horizontal.Checked; } }
}

/// <summary>Asks for a brightness change from -1000 to 1000.</summary>
public class BrightnessDialog : Form
{
    private readonly TrackBar _value;

    public BrightnessDialog(RasterImage image)
    {
        var layout = DialogLayout.Begin(this, "Helligkeit");
        _value = DialogLayout.Slider(layout, -1000, 1000, 0);
        DialogLayout.End(this, layout);
    }

    public int Brightness { get { return _value.Value; } }
}

/// <summary>Asks for a contrast change from -1000 to 1000.</summary>
public class ContrastDialog : Form
{
    private readonly TrackBar _value;

    public ContrastDialog(RasterImage image, RasterPaintProperties paintProperties)
    {
        var layout = DialogLayout.Begin(this, "Kontrast");
        _value = DialogLayout.Slider(layout, -1000, 1000, 0);
        DialogLayout.End(this, layout);
    }

    public int Contrast { get { return _value.Value; } }
}

/// <summary>Asks for a gamma value in hundredths (1 to 500; 100 leaves the image as it is).</summary>
public class GammaAdjustmentDialog : Form
{
    private readonly TrackBar _value;

    public GammaAdjustmentDialog(RasterImage image, RasterPaintProperties paintProperties)
    {
        var layout = DialogLayout.Begin(this, "Gamma");
        _value = DialogLayout.Slider(layout, 1, 500, 100);
        DialogLayout.End(this, layout);
    }

    public int Gamma { get { return _value.Value; } }
}

/// <summary>Builds the common look of the dialogs: a column of controls over OK and Abbrechen.</summary>
internal static class DialogLayout
{
    public static FlowLayoutPanel Begin(Form form, string title)
    {
        form.Text = title;
        form.FormBorderStyle = FormBorderStyle.FixedDialog;
        form.MinimizeBox = form.MaximizeBox = false;
        form.ShowInTaskbar = false;
        form.StartPosition = FormStartPosition.CenterParent;
        form.AutoSize = true;
        form.AutoSizeMode = AutoSizeMode.GrowAndShrink;
        return new FlowLayoutPanel { FlowDirection = FlowDirection.TopDown, AutoSize = true, Padding = new Padding(10), Dock = DockStyle.Fill };
    }

    public static TrackBar Slider(FlowLayoutPanel layout, int min, int max, int value)
    {
        var label = new Label { AutoSize = true, Text = value.ToString() };
        var bar = new TrackBar { Minimum = min, Maximum = max, Value = value, Width = 300, TickFrequency = (max - min) / 10, LargeChange = (max - min) / 20 };
        bar.ValueChanged += (s, e) => label.Text = bar.Value.ToString();
        layout.Controls.Add(bar);
        layout.Controls.Add(label);
        return bar;
    }

    public static void End(Form form, FlowLayoutPanel layout)
    {
        var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
        var cancel = new Button { Text = "Abbrechen", DialogResult = DialogResult.Cancel };
        var buttons = new FlowLayoutPanel { AutoSize = true };
        buttons.Controls.Add(ok);
        buttons.Controls.Add(cancel);
        layout.Controls.Add(buttons);
        form.Controls.Add(layout);
        form.AcceptButton = ok;
        form.CancelButton = cancel;
    }
}

namespace MainDemo
{
    /// <summary>Shows the size, depth, pages, format and resolution of an image.</summary>
    public class ImageInformationDialog : Form
    {
        private readonly Label _text;

        public ImageInformationDialog()
        {
            var layout = DialogLayout.Begin(this, "Bildinformation");
            _text = new Label { AutoSize = true, Font = new Font(FontFamily.GenericMonospace, 9f) };
            layout.Controls.Add(_text);
            DialogLayout.End(this, layout);
        }

        public RasterImage Image { get; set; }

        protected override void OnLoad(System.EventArgs e)
        {
            if (Image != null)
                _text.Text = string.Format("Breite:        {0} Pixel\nHöhe:          {1} Pixel\nBits je Pixel: {2}\nSeite:         {3} von {4}\nFormat:        {5}\nAuflösung:     {6:0} x {7:0} dpi",
                    Image.Width, Image.Height, Image.BitsPerPixel, Image.Page, Image.PageCount, Image.OriginalFormat,
                    Image.Bitmap.HorizontalResolution, Image.Bitmap.VerticalResolution);
            base.OnLoad(e);
        }
    }
}
