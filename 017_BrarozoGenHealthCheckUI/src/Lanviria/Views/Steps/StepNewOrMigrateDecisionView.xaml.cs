/*
 * Code-behind for the new-or-migrate decision view; it only loads the markup, and the decision
 * logic sits in the view model.
 */
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views.Steps
{
    /// <summary>
    /// Interaction logic for StepNewOrMigrateDecisionView.xaml
    /// </summary>
    public partial class StepNewOrMigrateDecisionView : UserControl
    {
        public StepNewOrMigrateDecisionView()
        {
            InitializeComponent();
        }
    }
}
