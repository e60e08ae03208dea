/*
 * Drives a real ResourceManagerDialog under xUnit, so the tests need a display, and the xdotool
 * program for anything modal. The constructor rebuilds a shared temporary folder, makes it the
 * current directory and writes the fixtures there through relative paths. Dispose only restores
 * the previous directory. Modal steps, from ShowDialog or from buttons that open a file dialog, go
 * through Answering, whose timer fires inside the modal loop and sends real input. Shown opens the
 * dialog without blocking instead.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Resources;
using System.Windows.Forms;
using Xunit;

namespace JALMENO.Managed.Forms.Controls.Tests
{
    // Each test runs in a temporary folder, made anew and current, holding sub/Images.resx (an image
    // and a string), Other.resx (a string) and Picture.png.
    public class ResourceManagerDialogTests : IDisposable
    {
        /// <summary>
        /// Field initializers run before the constructor changes the current directory, so Dispose
        /// can put this back.
        /// </summary>
        readonly string previousFolder = Directory.GetCurrentDirectory();
        // One folder for every test, left in place: Mono's file dialog opens in the folder it was last
        // answered in, and falls back to a ~/Desktop that may not exist here.
        readonly string folder = Path.Combine(Path.GetTempPath(), "ResourceManagerDialogTests");
        /// <summary>
        /// Kept relative because the dialog is expected to list the file in exactly this form, with
        /// the platform's separator.
        /// </summary>
        readonly string images = Path.Combine("sub", "Images.resx");

        public ResourceManagerDialogTests()
        {
            // The import test writes Picture into Images.resx, which would otherwise show up in
            // later tests' listings.
            if (Directory.Exists(folder))
            {
                Directory.Delete(folder, true);
            }
            Directory.CreateDirectory(Path.Combine(folder, "sub"));
            Directory.SetCurrentDirectory(folder);
            // Each file is written when its writer is disposed, so both files are complete before
            // the constructor returns.
            using (ResXResourceWriter writer = new ResXResourceWriter(images))
            {
                writer.AddResource("Square", new Bitmap(8, 8));
                writer.AddResource("Greeting", "Hello");
            }
            using (ResXResourceWriter writer = new ResXResourceWriter("Other.resx"))
            {
                writer.AddResource("Note", "Other");
            }
            // Its 5 by 3 size differs from the 8 by 8 Square, so the assertions can tell the two
            // images apart.
            new Bitmap(5, 3).Save("Picture.png", ImageFormat.Png);
        }

        public void Dispose()
        {
            Directory.SetCurrentDirectory(previousFolder);
        }

        // Runs action, and types into the first form that it opens (the dialog itself, or a file
        // dialog) as a person would, through the X server: the pointer over it, the text, then the key.
        static void Answering(string text, string key, Action action)
        {
            // Snapshot of the forms already open, so the timer can pick out the new one.
            Form[] before = Application.OpenForms.Cast<Form>().ToArray();
            // A Windows Forms timer ticks on the UI thread even while a modal loop runs, which is
            // what lets action block; it polls every 300 ms.
            using (Timer timer = new Timer { Interval = 300 })
            {
                timer.Tick += (sender, e) =>
                {
                    Form opened = Application.OpenForms.Cast<Form>().FirstOrDefault(form => !before.Contains(form));
                    // A form can be listed before it is shown, so input waits until it is visible.
                    if (opened != null && opened.Visible)
                    {
                        timer.Stop();
                        // Centre of the client area in screen coordinates: a 300 by 200 client
                        // area gives (150, 100), offset by the form's screen position.
                        Point centre = opened.PointToScreen(new Point(opened.ClientSize.Width / 2, opened.ClientSize.Height / 2));
                        Process.Start("xdotool", "mousemove " + centre.X + " " + centre.Y).WaitForExit();
                        if (text != null)
                        {
                            // The whole text is passed in double quotes as one argument and typed
                            // with no delay between keys.
                            Process.Start("xdotool", "type --delay 0 \"" + text + "\"").WaitForExit();
                        }
                        Process.Start("xdotool", "key " + key).WaitForExit();
                    }
                };
                timer.Start();
                // Blocks until the sent key closes the form; the timer is disposed afterwards
                // whether or not it fired.
                action();
            }
        }

        static ResourceManagerDialog Shown()
        {
            ResourceManagerDialog dialog = new ResourceManagerDialog();
            dialog.Show();
            // Runs pending messages so that whatever the dialog does on being shown is finished
            // before the test reads its controls.
            Application.DoEvents();
            return dialog;
        }

        [Fact]
        public void EnterAndEscapeCloseWithOkAndCancel()
        {
            using (ResourceManagerDialog dialog = new ResourceManagerDialog())
            {
                DialogResult result = DialogResult.None;
                // Return closes with OK; the same instance is then shown a second time and
                // answered with Escape for Cancel.
                Answering(null, "Return", () => result = dialog.ShowDialog());
                Assert.Equal(DialogResult.OK, result);
                Assert.True(dialog.RadioButton1.Checked);
                Answering(null, "Escape", () => result = dialog.ShowDialog());
                Assert.Equal(DialogResult.Cancel, result);
            }
        }

        [Fact]
        public void ProjectResourceFileListsFilesAndResourcesAndPreviewsImages()
        {
            using (ResourceManagerDialog dialog = Shown())
            {
                // Sorted because only the contents are checked: the two .resx files, including the
                // one in the subfolder, and not Picture.png.
                Assert.Equal(new[] { "Other.resx", images }, dialog.ComboBox1.Items.Cast<string>().OrderBy(file => file));
                dialog.ComboBox1.SelectedItem = images;
                Assert.Equal(new[] { "Greeting", "Square" }, dialog.ListBox1.Items.Cast<string>().OrderBy(name => name));
                dialog.ListBox1.SelectedItem = "Square";
                Assert.Equal(new Size(8, 8), dialog.Panel1.BackgroundImage.Size);
                dialog.ListBox1.SelectedItem = "Greeting";
                // A string resource leaves the preview empty.
                Assert.Null(dialog.Panel1.BackgroundImage);
                dialog.ComboBox1.SelectedItem = "Other.resx";
                Assert.Equal(new[] { "Note" }, dialog.ListBox1.Items.Cast<string>());
            }
        }

        [Fact]
        public void LocalImportFillsThePreviewAndClearEmptiesIt()
        {
            using (ResourceManagerDialog dialog = Shown())
            {
                Answering(null, "Escape", dialog.Button1.PerformClick);
                Assert.Null(dialog.Panel1.BackgroundImage);
                Answering(Path.Combine(folder, "Picture.png"), "Return", dialog.Button1.PerformClick);
                Assert.Equal(new Size(5, 3), dialog.Panel1.BackgroundImage.Size);
                dialog.Button2.PerformClick();
                Assert.Null(dialog.Panel1.BackgroundImage);
            }
        }

        [Fact]
        public void ProjectImportAddsTheImageToTheResourceFile()
        {
            using (ResourceManagerDialog dialog = Shown())
            {
                dialog.ComboBox1.SelectedItem = images;
                // The imported image is named after its file without the extension, so Picture.png
                // becomes Picture.
                Answering(Path.Combine(folder, "Picture.png"), "Return", dialog.Button3.PerformClick);
                Assert.Contains("Picture", dialog.ListBox1.Items.Cast<string>());
                // Reading the file back from disk shows that Picture was added and the existing
                // resources were kept.
                using (ResXResourceSet resources = new ResXResourceSet(images))
                {
                    Assert.Equal("Hello", resources.GetString("Greeting"));
                    Assert.Equal(new Size(8, 8), ((Image)resources.GetObject("Square")).Size);
                    Assert.Equal(new Size(5, 3), ((Image)resources.GetObject("Picture")).Size);
                }
            }
        }
    }
}
