/*
 * On a button click, builds ten million item strings on a BackgroundWorker thread so the UI stays
 * responsive, and shows the busy indicator meanwhile. The finished list is handed to the list box
 * through the Dispatcher, and the indicator is switched off in the completion handler.
 */
namespace MerchantBLLWPF.Formas
{
    using System;
    using System.ComponentModel;
    using System.Windows;
    using System.Windows.Controls;
    using System.Collections.Generic;
    using Syncfusion.Licensing;

    public partial class UserControl1 : UserControl
    {
        public UserControl1()
        {
            // Registered before InitializeComponent, so the key is in place before the XAML
            // creates the Syncfusion controls.
            SyncfusionLicenseProvider.RegisterLicense("SYNCFUSION_LICENSE_KEY");
            this.InitializeComponent();
        }

        private async void CmdPrueba_OnClick(object sender, RoutedEventArgs e)
        {
            // Set up the Background Worker Events
            BackgroundWorker worker = new BackgroundWorker();
            worker.DoWork += delegate(object o, DoWorkEventArgs ea)
            {
                List<string> listOfString = new List<string>();
                for (int i = 0; i < 10000000; i++)
                {
                    listOfString.Add($"Item: {i}");
                }

                // DoWork runs off the UI thread, so ItemsSource must be set through the
                // Dispatcher.
                this.Dispatcher.Invoke(new Action(() => this._listBox.ItemsSource = listOfString));
            };

            // This gets called when the background worker has completed its task
            worker.RunWorkerCompleted += delegate(object o, RunWorkerCompletedEventArgs ea)
            {
                this.biEspera.IsBusy = false;
            };

            // Turn on the Sf Busy Indicator
            this.biEspera.IsBusy = true;
            worker.RunWorkerAsync();
        }
    }
}
