using System.Windows;
using System.Windows.Controls;


namespace Brarozo.GenHealthCheck.UI.Views
{
    /// <summary>
    /// Interaction logic for ShellView.xaml
    /// </summary>
    public partial class ShellView : Window
    {
        /// <summary>
        /// Only loads the XAML. Named elements bind by Caliburn.Micro convention.
        /// </summary>
        public ShellView()
        {
            InitializeComponent();
        }
    }
}
