/*
 * Code-behind for the remove-existing-installation view; it loads the markup only, and the
 * uninstall step's behaviour comes from its view model.
 */
using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views.Steps
{
    /// <summary>
    /// Interaction logic for StepRemoveExistingInstallationView.xaml
    /// </summary>
    public partial class StepRemoveExistingInstallationView : UserControl
    {
        public StepRemoveExistingInstallationView()
        {
            InitializeComponent();
        }
    }
}
