using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views
{
    /// <summary>
    /// Interaction logic for StepActivityView.xaml
    /// </summary>
    public partial class StepActivityView : UserControl
    {
        /// <summary>
        /// Hosts whichever single step view model is active.
        /// </summary>
        public StepActivityView()
        {
            InitializeComponent();
        }
    }
}
