// Example: a host of the word-processor component puts AxAcWp on its form and drives the component
// through a document's life, printing what comes back and the calls the component received.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using AcWpLib;
using AxAcWpLib;

static class Program
{
    [STAThread]
    static void Main()
    {
        using (var form = new Form { Text = "AxAcWp example" })
        {
            var wp = new AxAcWp { Dock = DockStyle.Fill };
            ((ISupportInitialize)wp).BeginInit();
            form.Controls.Add(wp);
            ((ISupportInitialize)wp).EndInit();
            form.Show();

            wp.Initialize(form);
            wp.ProcessCommandLine("/n");
            wp.InitNewDocument("Normal.dot");
            var frame = new _RemotableHandle { hInproc = form.Handle.ToInt32() };
            wp.ShowWindowFirstTime(ref frame, 1);
            Console.WriteLine("GetWindow: " + wp.GetWindow() + " (frame " + frame.hInproc + ")");
            wp.PreProcessFrameMessage(0x100, 13, 1, out int result);
            Console.WriteLine("PreProcessFrameMessage result: " + result);
            wp.QueryClose();
            wp.CloseWindowFinalTime(ref frame);
            Console.WriteLine("GetWindow after CloseWindowFinalTime: " + wp.GetWindow());
            Console.WriteLine("The component received:");
            foreach (string call in ((AcWp)wp.GetOcx()).Calls)
            {
                Console.WriteLine("  " + call);
            }
        }
    }
}
