// Stand-in for the capture control's property pages (CaptureCtrl.ShowDialog): one small form
// with a row for each page asked for. Video: the camera's brightness; Color: its saturation;
// Format: the frame size; VideoCompressor: the compressor; Settings: frames per second. OK
// applies the rows to the control, Cancel leaves it as it was.
using System.Drawing;
using System.Windows.Forms;

namespace Leadtools.Multimedia
{
    internal class CaptureDialog : Form
    {
        readonly TableLayoutPanel rows = new TableLayoutPanel { ColumnCount = 2, AutoSize = true, Dock = DockStyle.Fill, Padding = new Padding(8) };

        internal CaptureDialog(CaptureCtrl capture, CaptureDlg pages)
        {
            Text = StandInCamera.VideoName;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = false;
            StartPosition = FormStartPosition.CenterParent;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;

            TrackBar brightness = null, saturation = null;
            ComboBox size = null, compressor = null;
            NumericUpDown framesPerSecond = null;
            if ((pages & CaptureDlg.Video) != 0)
                brightness = AddRow("Brightness", new TrackBar { Minimum = -100, Maximum = 100, TickFrequency = 25, Value = capture.Brightness, Width = 200 });
            if ((pages & CaptureDlg.Color) != 0)
                saturation = AddRow("Saturation", new TrackBar { Minimum = -100, Maximum = 100, TickFrequency = 25, Value = capture.Saturation, Width = 200 });
            if ((pages & CaptureDlg.Format) != 0)
            {
                size = AddRow("Frame size", new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 200 });
                foreach (CaptureSize entry in capture.VideoCaptureSizes) size.Items.Add(entry.Width + " x " + entry.Height);
                size.SelectedIndex = capture.VideoCaptureSizes.Selection;
            }
            if ((pages & CaptureDlg.VideoCompressor) != 0)
            {
                compressor = AddRow("Compressor", new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Width = 200 });
                compressor.Items.Add("(none, lossless frames)");
                foreach (Compressor entry in capture.VideoCompressors) compressor.Items.Add(entry.FriendlyName);
                compressor.SelectedIndex = capture.VideoCompressors.Selection + 1;
            }
            if ((pages & CaptureDlg.Settings) != 0)
                framesPerSecond = AddRow("Frames per second", new NumericUpDown { Minimum = 1, Maximum = 30, Value = capture.FramesPerSecond });

            var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
            var cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            var buttons = new FlowLayoutPanel { AutoSize = true, FlowDirection = FlowDirection.RightToLeft, Anchor = AnchorStyles.Right };
            buttons.Controls.AddRange(new Control[] { cancel, ok });
            rows.Controls.Add(buttons);
            rows.SetColumnSpan(buttons, 2);
            Controls.Add(rows);
            AcceptButton = ok;
            CancelButton = cancel;

            FormClosed += (sender, e) =>
            {
                if (DialogResult != DialogResult.OK) return;
                if (brightness != null) capture.Brightness = brightness.Value;
                if (saturation != null) capture.Saturation = saturation.Value;
                if (size != null) capture.VideoCaptureSizes.Selection = size.SelectedIndex;
                if (compressor != null) capture.VideoCompressors.Selection = compressor.SelectedIndex - 1;
                if (framesPerSecond != null) capture.FramesPerSecond = (int)framesPerSecond.Value;
            };
        }

        T AddRow<T>(string label, T control) where T : Control
        {
            rows.Controls.Add(new Label { Text = label, AutoSize = true, Anchor = AnchorStyles.Left });
            rows.Controls.Add(control);
            return control;
        }
    }
}
