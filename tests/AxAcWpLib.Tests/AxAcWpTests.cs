/*
 * Checks that the AxAcWp wrapper passes each call and its arguments on to the underlying ActiveX
 * object and returns that object's answers. It does this by comparing the object's Calls log after
 * a run of calls, and it also checks that a call made before the control exists raises AxHost's
 * state exception.
 */
using System.ComponentModel;
using System.Windows.Forms;
using AcWpLib;
using AxAcWpLib;
using Xunit;

namespace AxAcWpLib.Tests
{
    // AxAcWp as a host holds it: put on a form between BeginInit and EndInit, as the designer does,
    // running on the component's stand-in in stubs/ActiveX.
    public class AxAcWpTests
    {
        [Fact]
        public void CallsReachTheComponentWithTheirArgumentsAndItsAnswersComeBack()
        {
            using (var form = new Form())
            {
                var wp = new AxAcWp();
                ((ISupportInitialize)wp).BeginInit();
                form.Controls.Add(wp);
                ((ISupportInitialize)wp).EndInit();
                var component = (AcWp)wp.GetOcx();

                wp.InitNewDocument("Normal.dot");
                var frame = new _RemotableHandle { hInproc = form.Handle.ToInt32() };
                wp.ShowWindowFirstTime(ref frame, 5);
                // The message number 0x100 is logged in decimal, as 256.
                wp.PreProcessFrameMessage(0x100, 13, 1, out int result);

                // GetWindow giving back the form's handle shows that the component kept the frame
                // handle passed to ShowWindowFirstTime.
                Assert.Equal(form.Handle.ToInt32(), wp.GetWindow());
                Assert.Equal(0, result);
                Assert.Equal(new[] { "InitNewDocument(Normal.dot)", "ShowWindowFirstTime(" + frame.hInproc + ", 5)", "PreProcessFrameMessage(256, 13, 1)", "GetWindow()" }, component.Calls);
            }
        }

        [Fact]
        public void ACallBeforeTheControlIsCreatedThrowsNamingTheMethod()
        {
            using (var wp = new AxAcWp())
            {
                var error = Assert.Throws<System.Windows.Forms.AxHost.InvalidActiveXStateException>(() => wp.GetWindow());
                Assert.Contains("GetWindow", error.ToString());
            }
        }
    }
}
