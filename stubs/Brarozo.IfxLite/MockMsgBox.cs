// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the message box the programs show
// through (its WPF form is Brarozo.IfxLite.MsgBox.Windows), the one that a silent install shows instead of a window
// (it traces the box and answers with the button its caller chose), and the marker that names the message box
// assembly for the installer's part catalog.
using System.Windows;

namespace Brarozo.IfxLite
{
    public interface IMsgBoxStyle
    {
    }

    public interface IMsgBoxFactory
    {
        MessageBoxResult Show(string text, string caption, MessageBoxButton button, MessageBoxImage image);
    }

    public interface IMockMsgBoxFactory : IMsgBoxFactory
    {
        /// <summary>
        /// The answer the mock gives to every box (OK unless set).
        /// </summary>
        MessageBoxResult MockPressButton { get; set; }
    }

    public class MockMsgBoxFactory : IMockMsgBoxFactory
    {
        private readonly ISimpleTraceLog _log;

        public MockMsgBoxFactory(ISimpleTraceLog log)
        {
            _log = log;
            MockPressButton = MessageBoxResult.OK;
        }

        public MessageBoxResult MockPressButton { get; set; }

        public MessageBoxResult Show(string text, string caption, MessageBoxButton button, MessageBoxImage image)
        {
            _log.TraceMessage("Message box of a silent install, answered [{0}]: [{1}] {2}: {3}", MockPressButton, image, caption, text);
            return MockPressButton;
        }
    }
}
