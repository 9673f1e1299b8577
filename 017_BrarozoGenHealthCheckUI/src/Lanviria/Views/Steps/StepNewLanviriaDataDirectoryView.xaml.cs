/*
 * Code-behind for the data directory step's view; it only loads the markup, with behaviour
 * supplied by its view model.
 */
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views.Steps
{
    /// <summary>
    /// Interaction logic for StepNewLanviriaDataDirectoryView.xaml
    /// </summary>
    public partial class StepNewLanviriaDataDirectoryView : UserControl
    {
        public StepNewLanviriaDataDirectoryView()
        {
            InitializeComponent();
        }
    }
}
