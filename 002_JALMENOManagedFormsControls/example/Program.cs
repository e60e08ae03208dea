/*
 * Shows the dialog modally and stops after one message unless it closes with OK; otherwise it
 * reads the chosen file, resource and preview back from the dialog's controls.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using JALMENO.Managed.Forms.Controls;

// Opens the ResourceManagerDialog and prints what was chosen.
static class Program
{
    [STAThread]
    static void Main()
    {
        using (ResourceManagerDialog dialog = new ResourceManagerDialog())
        {
            if (dialog.ShowDialog() != DialogResult.OK)
            {
                Console.WriteLine("Cancelled.");
                return;
            }
            Image image = dialog.Panel1.BackgroundImage;
            Console.WriteLine("Resource file: " + dialog.ComboBox1.SelectedItem);
            Console.WriteLine("Resource: " + dialog.ListBox1.SelectedItem);
            // An empty preview prints none; otherwise it prints width x height, for example 5 x 3.
            Console.WriteLine("Image: " + (image == null ? "none" : image.Width + " x " + image.Height));
        }
    }
}
