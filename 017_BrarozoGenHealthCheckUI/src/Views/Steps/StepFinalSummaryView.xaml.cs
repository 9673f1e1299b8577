/*
 * Code-behind for the final summary step user control; its constructor only loads the XAML-defined
 * content.
 */
using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Views.Steps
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
