// The word-processor component's interop types, written from their caller: the wrapper AxAcWp in
// AxAcWpLib calls these members on the control object, and the stand-in AcWp beside this file
// implements them.
namespace AcWpLib
{
    /// <summary>
    /// A window handle as the component's interface passes it.
    /// </summary>
    public struct _RemotableHandle
    {
        public int hInproc;
    }

    /// <summary>
    /// The component's interface, with the members AxAcWp calls.
    /// </summary>
    public interface IAcWp
    {
        void Initialize(object pIWksFrame);
        void ProcessCommandLine(string bstrCommandLine);
        void PreProcessFrameMessage(uint uMsg, uint wParam, int lParam, out int plResult);
        void PostProcessFrameMessage(uint uMsg, uint wParam, int lParam, out int plResult);
        void ShowWindowFirstTime(ref _RemotableHandle hWndFrame, int nCmdShow);
        void CloseWindowFinalTime(ref _RemotableHandle hWndFrame);
        void QueryClose();
        void InitNewDocument(string bstrTemplate);
        void DisplayHelpTopic(string bstrTopic);
        void DisplayHelpTopicWithoutFocus(string bstrTopic);
        object GetQDManager();
        object GetQDEdit();
        int GetWindow();
        int GetDWMeasurementUnit();
        object SetWABVariant();
        void MailMergeViewResults();
        void KillMailMergeness();
    }
}
