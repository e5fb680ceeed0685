using System;
using System.Linq;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace ZalviTix.Tests
{
    // Closes the unlicensed notices as a user does: once a notice shows its close button, it is clicked.
    // Made on the test's thread, its timer ticks inside the notice's modal loop.
    sealed class NoticeCloser : IDisposable
    {
        readonly Timer timer = new Timer { Interval = 100 };
        public int Closed;

        public NoticeCloser()
        {
            timer.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().Where(f => f.Visible).ToArray())
                {
                    Button close = form.Controls.OfType<Button>().FirstOrDefault(b => b.Visible);
                    if (close != null) { close.PerformClick(); Closed++; }
                }
            };
            timer.Start();
        }

        public void Dispose() => timer.Dispose();
    }
}
