// Stand-in for Brarozo.IfxLite.MsgBox.Windows (the maker's framework, not in the repository): the WPF form of the
// message box the programs show through (the installer's part catalog finds it as the IMsgBoxFactory).
using System.ComponentModel.Composition;
using System.Windows;

namespace Brarozo.IfxLite.MsgBox.Wpf
{
    [Export(typeof(IMsgBoxFactory))]
    public class MsgBoxFactory : IMsgBoxFactory
    {
        public MessageBoxResult Show(string text, string caption, MessageBoxButton button, MessageBoxImage image)
        {
            return MessageBox.Show(text, caption, button, image);
        }
    }
}
