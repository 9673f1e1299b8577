// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the message box the programs show
// through, and its WPF form.
using System.Windows;

namespace Brarozo.IfxLite
{
    public interface IMsgBoxFactory
    {
        MessageBoxResult Show(string text, string caption, MessageBoxButton button, MessageBoxImage image);
    }
}

namespace Brarozo.IfxLite.MsgBox.Wpf
{
    public class MsgBoxFactory : IMsgBoxFactory
    {
        public MessageBoxResult Show(string text, string caption, MessageBoxButton button, MessageBoxImage image)
        {
            return MessageBox.Show(text, caption, button, image);
        }
    }
}
