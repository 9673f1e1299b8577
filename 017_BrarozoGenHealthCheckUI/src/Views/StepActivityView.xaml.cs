/*
 * Code-behind for the step activity user control; its constructor only loads the XAML-defined
 * content.
 */
using System.Windows;
using System.Windows.Controls;

namespace Brarozo.GenHealthCheck.UI.Views
{
    /// <summary>
    /// Interaction logic for StepActivityView.xaml
    /// </summary>
    public partial class StepActivityView : UserControl
    {
        public StepActivityView()
        {
            InitializeComponent();
        }
    }
}
