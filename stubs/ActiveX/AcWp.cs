// Stand-in for the word-processor component that AxAcWp hosts (a host program, not rebuilt): a
// plain control object that records each call it receives, with its arguments, in Calls and answers
// plainly. It holds the frame it is given (Initialize) and the window handle it is shown in
// (ShowWindowFirstTime), which GetWindow returns until CloseWindowFinalTime; frame messages are left
// unhandled (result 0), and it has no objects, measurement unit or mail merge of its own.
namespace AcWpLib
{
    using System.Collections.Generic;
    using System.Runtime.InteropServices;

    [Guid("0ff3639a-8a82-11d2-b46f-fa00ad000000")]
    public class AcWp : IAcWp
    {
        /// <summary>
        /// Each call received, as "Name(arguments)", in order.
        /// </summary>
        public List<string> Calls { get; } = new List<string>();

        public object Frame { get; private set; }

        private int window;

        private void Record(string name, params object[] arguments)
        {
            Calls.Add(name + "(" + string.Join(", ", arguments) + ")");
        }

        public void Initialize(object pIWksFrame)
        {
            Record("Initialize", pIWksFrame);
            Frame = pIWksFrame;
        }

        public void ProcessCommandLine(string bstrCommandLine) => Record("ProcessCommandLine", bstrCommandLine);

        public void PreProcessFrameMessage(uint uMsg, uint wParam, int lParam, out int plResult)
        {
            Record("PreProcessFrameMessage", uMsg, wParam, lParam);
            plResult = 0;
        }

        public void PostProcessFrameMessage(uint uMsg, uint wParam, int lParam, out int plResult)
        {
            Record("PostProcessFrameMessage", uMsg, wParam, lParam);
            plResult = 0;
        }

        public void ShowWindowFirstTime(ref _RemotableHandle hWndFrame, int nCmdShow)
        {
            Record("ShowWindowFirstTime", hWndFrame.hInproc, nCmdShow);
            window = hWndFrame.hInproc;
        }

        public void CloseWindowFinalTime(ref _RemotableHandle hWndFrame)
        {
            Record("CloseWindowFinalTime", hWndFrame.hInproc);
            window = 0;
        }

        public void QueryClose() => Record("QueryClose");

        public void InitNewDocument(string bstrTemplate) => Record("InitNewDocument", bstrTemplate);

        public void DisplayHelpTopic(string bstrTopic) => Record("DisplayHelpTopic", bstrTopic);

        public void DisplayHelpTopicWithoutFocus(string bstrTopic) => Record("DisplayHelpTopicWithoutFocus", bstrTopic);

        public object GetQDManager()
        {
            Record("GetQDManager");
            return null;
        }

        public object GetQDEdit()
        {
            Record("GetQDEdit");
            return null;
        }

        public int GetWindow()
        {
            Record("GetWindow");
            return window;
        }

        public int GetDWMeasurementUnit()
        {
            Record("GetDWMeasurementUnit");
            return 0;
        }

        public object SetWABVariant()
        {
            Record("SetWABVariant");
            return null;
        }

        public void MailMergeViewResults() => Record("MailMergeViewResults");

        public void KillMailMergeness() => Record("KillMailMergeness");
    }
}
