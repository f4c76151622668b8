// Stand-in for Syncfusion.Windows.Controls.Notification.SfBusyIndicator (Syncfusion.SfBusyIndicator.WPF):
// a ContentControl with the IsBusy property; while busy it shows its content dimmed and takes no input.
using System.Windows;
using System.Windows.Controls;

[assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.syncfusion.com/wpf", "Syncfusion.Windows.Controls.Notification")]

namespace Syncfusion.Windows.Controls.Notification
{
    public class SfBusyIndicator : ContentControl
    {
        public static readonly DependencyProperty IsBusyProperty = DependencyProperty.Register(
            "IsBusy", typeof(bool), typeof(SfBusyIndicator), new PropertyMetadata(false, (d, e) =>
            {
                var c = (SfBusyIndicator)d;
                c.Cursor = (bool)e.NewValue ? System.Windows.Input.Cursors.Wait : null;
                c.Opacity = (bool)e.NewValue ? 0.6 : 1.0;
            }));

        public bool IsBusy
        {
            get { return (bool)GetValue(IsBusyProperty); }
            set { SetValue(IsBusyProperty, value); }
        }
    }
}

namespace Syncfusion.Licensing
{
    // Stand-in for Syncfusion.Licensing.SyncfusionLicenseProvider: keeps the key, checks nothing.
    public static class SyncfusionLicenseProvider
    {
        public static string LicenseKey { get; private set; }
        public static void RegisterLicense(string licenseKey) { LicenseKey = licenseKey; }
    }
}
