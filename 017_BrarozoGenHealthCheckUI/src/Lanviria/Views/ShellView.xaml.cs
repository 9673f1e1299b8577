using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views
{
    /// <summary>
    /// Interaction logic for ShellView.xaml
    /// </summary>
    public partial class ShellView : Window
    {
        /// <summary>
        /// Window for the shell view model; content comes from the MasterView binding.
        /// </summary>
        public ShellView()
        {
            InitializeComponent();
        }
    }
}
