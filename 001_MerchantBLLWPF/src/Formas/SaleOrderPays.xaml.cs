/*
 * Collects the payments for one sale order in an editable table and reports whether they add up to
 * the order total. On load it reads the payment methods from sale_order_payment_list into the
 * combo box. If the caller did not supply dtPagos, it creates that table with name, amount and
 * payment id columns. Adding and removing edit dtPagos and then rerun the Loaded handler to rebind
 * the grid, which also re-queries the methods, resets the combo to its first entry, clears the
 * amount box and sets PagosAgregados back to false. Saving compares the summed amounts with Total
 * and closes the window.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows;
using MerchantBLLWPF.Modelos;
using MySqlConnector;
using Syncfusion.Windows.Controls.Notification;

namespace MerchantBLLWPF.Formas
{
    public partial class SaleOrderPays : Window
    {
        /// <summary>
        /// Payment methods as read on the last load; used to map the selected name to its
        /// payment_id.
        /// </summary>
        private DataTable dtFormasPagos;
        public bool PagosAgregados { get; set; }
        public int SaleOrderID { get; set; }
        public double Total { get; set; }
        public int UserId { get; set; }
        /// <summary>
        /// May be supplied by the caller to pre-fill the grid. It is only created when null, so
        /// rows survive the reloads after each add or remove and remain readable after the window
        /// closes.
        /// </summary>
        public DataTable dtPagos { get; set; }

        public SaleOrderPays()
        {
            Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense("YOUR_SYNCFUSION_LICENSE_KEY");
            InitializeComponent();
        }

        private async void CmdPrueba_OnClick(object sender, RoutedEventArgs e)
        {
            
        }

        private void SaleOrderPays_OnLoaded(object sender, RoutedEventArgs e)
        {
            try
            {
                try
                {
                    var dirPath = @"C:\MerchantExportCOL\ok.png";
                    Properties.Resources.icons8_ok_16.Save(dirPath, System.Drawing.Imaging.ImageFormat.Png);
                    imgGuardar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(dirPath));
                    dirPath = @"C:\MerchantExportCOL\plus.png";
                    Properties.Resources.icons8_plus_16.Save(dirPath, System.Drawing.Imaging.ImageFormat.Png);
                    imgAgregar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(dirPath));
                    dirPath = @"C:\MerchantExportCOL\minus.png";
                    Properties.Resources.icons8_minus_16.Save(dirPath, System.Drawing.Imaging.ImageFormat.Png);
                    imgEliminar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(dirPath));
                }
                catch
                {
                }

                PagosAgregados = false;
                var c = new clsConexion();
                dtFormasPagos = c.TraeDataTable("SELECT * FROM sale_order_payment_list", new MySqlParameter[]
                {
                }, CommandType.Text);
                var pagos = dtFormasPagos.Rows.Cast<DataRow>().Select(dr => dr["payment_name"].ToString())
                    .ToList();
                cmbFormaPago.ItemsSource = pagos;
                cmbFormaPago.SelectedIndex = 0;
                if (dtPagos == null)
                {
                    dtPagos = new DataTable();
                    dtPagos.Columns.Add("payment_name", typeof(string));
                    dtPagos.Columns.Add("mount", typeof(double));
                    dtPagos.Columns.Add("FormaPago", typeof(int));
                }

                gridPagos.ItemsSource = dtPagos.DefaultView;
                txtImporte.Text = string.Empty;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void CmdAgregar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                double importe = 0;
                // Parsed with the current culture; any value TryParse accepts, including zero or a
                // negative amount, is added.
                if (!double.TryParse(txtImporte.Text, out importe)) throw new Exception("El importe no es numerico.");
                // Matches the combo text against payment_name ignoring case; if nothing matches,
                // FirstOrDefault leaves forma at 0.
                var forma = dtFormasPagos.Rows.Cast<DataRow>()
                    .Where(dr => string.Compare(dr["payment_name"].ToString(), cmbFormaPago.Text,
                                     StringComparison.CurrentCultureIgnoreCase) == 0)
                    .Select(dr => int.Parse(dr["payment_id"].ToString())).FirstOrDefault();
                var fila = dtPagos.NewRow();
                fila["payment_name"] = cmbFormaPago.Text;
                fila["mount"] = importe;
                fila["FormaPago"] = forma;
                dtPagos.Rows.Add(fila);
                SaleOrderPays_OnLoaded(sender, e);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// The amounts are summed as decimal and compared with Total as decimal, so for example
        /// 0.1 + 0.2 matches a Total of 0.3.
        /// DialogResult is true either way, so callers must check PagosAgregados.
        /// </summary>
        private void CmdGuardar_OnClick(object sender, RoutedEventArgs e)
        {
            // The unboxing cast requires the mount column to hold double values, as in the table
            // created on load; a caller-supplied table with another column type throws here.
            decimal importe = (from DataRow dr in dtPagos.Rows select (decimal) (double) dr["mount"]).Sum();
            // Exact equality with no tolerance: with a Total of 150.5, payments of 100 and 50.49
            // give false.
            PagosAgregados = importe == (decimal) Total;
            DialogResult = true;
            this.Close();
        }

        private void CmdEliminar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                // SelectedIndex is -1 when no row is selected.
                if (gridPagos.SelectedIndex <= -1) throw new Exception("No ha seleccionado ningun pago a eliminar.");
                // Items are DataRowView because the grid is bound to dtPagos.DefaultView.
                var dr = ((DataRowView) gridPagos.SelectedItem).Row;
                dtPagos.Rows.Remove(dr);
                SaleOrderPays_OnLoaded(sender, e);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }
    }
}
