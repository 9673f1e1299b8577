using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views
{
    /// <summary>
    /// Interaction logic for TitleView.xaml
    /// </summary>
    public partial class TitleView : UserControl
    {
        /// <summary>
        /// Shows the title text from the title view model.
        /// </summary>
        public TitleView()
        {
            InitializeComponent();
        }
    }
}
