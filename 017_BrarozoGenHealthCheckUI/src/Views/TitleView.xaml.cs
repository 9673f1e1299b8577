using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Views
{
    /// <summary>
    /// Interaction logic for TitleView.xaml
    /// </summary>
    public partial class TitleView : UserControl
    {
        /// <summary>
        /// Only loads the XAML. Named elements bind by Caliburn.Micro convention.
        /// </summary>
        public TitleView()
        {
            InitializeComponent();
        }
    }
}
