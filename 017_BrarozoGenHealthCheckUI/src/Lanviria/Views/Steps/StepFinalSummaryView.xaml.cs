/*
 * Code-behind for the final summary step's view; it only loads the markup, and all behaviour comes
 * from its bound view model.
 */
using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Lanviria.Views.Steps
{
    /// <summary>
    /// Interaction logic for StepFinalSummaryView.xaml
    /// </summary>
    public partial class StepFinalSummaryView : UserControl
    {
        public StepFinalSummaryView()
        {
            InitializeComponent();
        }
    }
}
