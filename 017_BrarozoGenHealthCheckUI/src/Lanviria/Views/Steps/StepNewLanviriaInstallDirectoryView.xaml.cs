/*
 * Code-behind for the install directory step's view; it loads the markup only, and directory
 * choice lives in the view model.
 */
using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views.Steps
{
    /// <summary>
    /// Interaction logic for StepNewLanviriaInstallDirectoryView.xaml
    /// </summary>
    public partial class StepNewLanviriaInstallDirectoryView : UserControl
    {
        public StepNewLanviriaInstallDirectoryView()
        {
            InitializeComponent();
        }
    }
}
