/*
 * Provides a window for registering a refund against a sales order and for viewing an existing
 * refund read-only. On load it fills three combo boxes from lookup tables and keeps those tables
 * in fields, so a combo's selected index maps back to the row that holds the database id. The
 * search button queries the order and fills the summary labels, and saving requires those labels
 * to be non-empty. When EsEdicion is set, loading locks every input, runs the search for
 * SaleOrderID and copies the stored refund row into the controls. Saving validates the inputs,
 * rejects an order that already has a refund and inserts one row into sale_order_refunds.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics.CodeAnalysis;
using System.Drawing.Imaging;
using System.Linq;
using System.Windows;
using MerchantBLLWPF.Formas;
using MerchantBLLWPF.Modelos;
using MySqlConnector;

namespace MerchantBLLWPF.Formas
{
    /// <summary>
    /// Interaction logic for Reembolsos.xaml
    /// </summary>
    public partial class Reembolsos : Window
    {
        public Reembolsos()
        {
            // The Syncfusion license is registered before InitializeComponent builds the XAML
            // controls.
            Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense(
                "YOUR-SYNCFUSION-LICENSE-KEY");
            this.InitializeComponent();
        }

        /// <summary>
        /// Lookup rows kept for the window's lifetime; each combo's items are built from these rows
        /// in row order, so combo index i corresponds to Rows[i] for id lookups.
        /// </summary>
        private DataTable dtBancos;
        private DataTable dtMetodoPago;
        private DataTable dtEstatusMercancia;
        public int UserId { get; set; }
        /// <summary>
        /// Read only in the Loaded handler, so it must be set before the window is shown.
        /// </summary>
        public bool EsEdicion { get; set; }
        /// <summary>
        /// Used only in edit mode, as the search text and as the key for the stored refund row.
        /// </summary>
        public string SaleOrderID { get; set; }

        /// <summary>
        /// Load-time setup: icons, lookup combos and default dates, then, in edit mode, the
        /// read-only fill of an existing refund. Any failure, including a missing refund row in
        /// edit mode, ends in the error message box.
        /// </summary>
        private async void SaleOrderPays_OnLoaded(object sender, RoutedEventArgs e)
        {
            try
            {
                // The icons are written from embedded resources to a fixed folder and loaded back
                // by file URI; any failure is swallowed so the window still opens without them.
                try
                {
                    string pathsearch = @"C:\MerchantExportCOL\search.png";
                    Properties.Resources.icons8_search_16.Save(pathsearch, ImageFormat.Png);
                    this.imgBuscar.Source =
                        new System.Windows.Media.Imaging.BitmapImage(new Uri(pathsearch));
                    string pathok = @"C:\MerchantExportCOL\OK.png";
                    Properties.Resources.icons8_ok_16.Save(pathok, ImageFormat.Png);
                    this.imgGuardar.Source =
                        new System.Windows.Media.Imaging.BitmapImage(new Uri(pathok));
                }
                catch
                {
                    // ignored
                }

                var cn = new clsConexion();

                // Each of the three lookups below follows the same pattern: load the table,
                // project one display column into a string list, and select the first entry.
                dtBancos = cn.TraeDataTable("SELECT * FROM bank_name;");
                List<string> bancos = dtBancos.Rows.Cast<DataRow>().Select(dr => dr["bank_name"].ToString()).
                    ToList();
                cmbBanco.ItemsSource = bancos;
                cmbBanco.SelectedIndex = 0;

                dtMetodoPago = cn.TraeDataTable("SELECT * FROM sale_order_payment_list;");
                List<string> metodospago = dtMetodoPago.Rows.Cast<DataRow>().Select(dr => dr["payment_name"].ToString()).
                    ToList();
                cmbMetodoPago.ItemsSource = metodospago;
                cmbMetodoPago.SelectedIndex = 0;

                dtEstatusMercancia = cn.TraeDataTable("SELECT * FROM return_merchandise_state;");
                List<string> estatus = dtEstatusMercancia.Rows.Cast<DataRow>().
                    Select(dr => dr["merchandise_state_name"].ToString()).
                    ToList();
                cmbEstatusMercancia.ItemsSource = estatus;
                cmbEstatusMercancia.SelectedIndex = 0;

                // Both dates default to now; saving reads SelectedDate.Value, so a cleared picker
                // makes the save throw and show the error.
                dtFechaSolicitud.SelectedDate = DateTime.Now;
                dtFechaEntrada.SelectedDate = DateTime.Now;

                // Edit mode is view-only: every input, plus the search and save buttons, is
                // disabled before the stored values are loaded.
                if(EsEdicion == true)
                {
                    cmbBanco.IsEnabled = false;
                    cmbEstatusMercancia.IsEnabled = false;
                    cmbMetodoPago.IsEnabled = false;
                    txtCLABE.IsEnabled = false;
                    txtFactura.IsEnabled = false;
                    txtObservacion.IsEnabled = false;
                    txtPedido.IsEnabled = false;
                    lblTotal.IsEnabled = false;
                    dtFechaEntrada.IsEnabled = false;
                    dtFechaSolicitud.IsEnabled = false;
                    optCompensacion.IsEnabled = false;
                    optOtra.IsEnabled = false;
                    optParcial.IsEnabled = false;
                    optTotal.IsEnabled = false;
                    cmdBuscar.IsEnabled = false;
                    cmdGuardar.IsEnabled = false;

                    txtPedido.Text = SaleOrderID;
                    // The handler contains no await, so this call runs to completion before the
                    // refund row is read, filling the order labels first.
                    CmdBuscar_OnClick(sender, e);

                    var dtpedido = cn.TraeDataTable(
                        "SELECT * FROM sale_order_refunds WHERE sale_order_id=@sale_order_id",
                        new MySqlParameter("@sale_order_id", SaleOrderID));
                    // Takes the first refund row; with no row for this order, indexing throws and
                    // the outer catch shows the message.
                    var drpedido = dtpedido.Rows[0];
                    txtTotal.Text = drpedido["Total"].ToString();
                    txtObservacion.Text = drpedido["Observacion"].ToString();
                    txtCLABE.Text = drpedido["CLABE"].ToString();
                    txtFactura.Text = drpedido["Factura"].ToString();
                    if(!drpedido.IsNull("CantidadDevolver"))
                        txtCantidad.Text = drpedido["CantidadDevolver"].ToString();
                    
                    // Finds the lookup row whose id matches the stored id and selects the same
                    // index in the combo; if none matches, the default first entry stays selected.
                    // For example, a stored payment_id of 5 found at row 2 selects index 2.
                    for(int i = 0; i < dtMetodoPago.Rows.Count; i++)
                    {
                        if(int.Parse(dtMetodoPago.Rows[i]["payment_id"].ToString()) ==
                           int.Parse(drpedido["payment_id"].ToString()))
                        {
                            cmbMetodoPago.SelectedIndex = i;
                            break;
                        }
                    }

                    for(int i = 0; i < dtBancos.Rows.Count; i++)
                    {
                        if(int.Parse(dtBancos.Rows[i]["id"].ToString()) ==
                           int.Parse(drpedido["bank_id"].ToString()))
                        {
                            cmbBanco.SelectedIndex = i;
                            break;
                        }
                    }
                
                    for(int i = 0; i < dtEstatusMercancia.Rows.Count; i++)
                    {
                        if(int.Parse(dtEstatusMercancia.Rows[i]["id"].ToString()) ==
                           int.Parse(drpedido["EstatusMercanciaID"].ToString()))
                        {
                            cmbEstatusMercancia.SelectedIndex = i;
                            break;
                        }
                    }

                    // The stored one-letter type maps back to a radio button, compared
                    // case-insensitively: T total, P partial, C compensation, and any other value
                    // checks the Otra option.
                    if(string.Compare(drpedido["TipoDevolucion"].ToString(), "T", StringComparison.CurrentCultureIgnoreCase) == 0)
                        optTotal.IsChecked = true;
                    else
                    {
                        if(string.Compare(drpedido["TipoDevolucion"].ToString(), "P", StringComparison.CurrentCultureIgnoreCase) == 0)
                            optParcial.IsChecked = true;
                        else
                        {
                            if(string.Compare(drpedido["TipoDevolucion"].ToString(), "C", StringComparison.CurrentCultureIgnoreCase) == 0)
                                optCompensacion.IsChecked = true;
                            else
                                optOtra.IsChecked = true;
                        }
                    }
                }
            }
            catch(Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// Validates the form in a fixed order, stopping at the first failure with its own message,
        /// then inserts the refund and closes the window.
        /// </summary>
        private async void CmdGuardar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                if(txtPedido.Text.Trim().Length == 0)
                    throw new Exception("No ha ingresado el numero de pedido.");

                // These labels are filled only by a successful search and cleared when a search
                // fails, so this check means the current order was looked up.
                if(lblFechaVenta.Content.ToString().Trim() == string.Empty ||
                   lblPlataforma.Content.ToString().Trim() == string.Empty ||
                   lblCliente.Content.ToString().Trim() == string.Empty ||
                   lblProducto.Content.ToString().Trim() == string.Empty ||
                   lblCantidad.Content.ToString().Trim() == string.Empty ||
                   lblTotal.Content.ToString().Trim() == string.Empty)
                    throw new Exception("No ha consultado el numero de pedido.");

                long clabe = 0;
                // The CLABE must parse as a long for every payment method, so an empty or
                // non-numeric value such as "abc" is rejected here.
                if(!long.TryParse(txtCLABE.Text, out clabe))
                    throw new Exception("La cuenta CLABE debe ser numerica.");

                // Only payment ids other than 1 and 12 require a CLABE of at least 18 characters;
                // for example, payment_id 5 with "12345" fails, while payment_id 1 with "12345"
                // passes.
                if(int.Parse(dtMetodoPago.Rows[cmbMetodoPago.SelectedIndex]["payment_id"].ToString()) != 1 &&
                   int.Parse(dtMetodoPago.Rows[cmbMetodoPago.SelectedIndex]["payment_id"].ToString()) != 12)
                    if(txtCLABE.Text.Trim().Length < 18)
                        throw new Exception("La cuenta CLABE no es valida.");

                if(txtFactura.Text.Trim().Length == 0)
                    throw new Exception("No ha ingresado el numero de factura.");

                if(txtObservacion.Text.Trim().Length == 0)
                    throw new Exception("No ha ingresado observaciones.");

                double total = 0;
                // The parsed number only validates the field; the insert sends the original
                // txtTotal text.
                if(!double.TryParse(txtTotal.Text, out total))
                    throw new Exception("El Total no es valido.");

                var cn = new clsConexion();

                // At most one refund per order: an existing row for this order id blocks the
                // insert.
                var dtpedido = cn.TraeDataTable("SELECT * FROM sale_order_refunds WHERE sale_order_id=@sale_order_id",
                    new MySqlParameter("@sale_order_id", txtPedido.Text));
                if (dtpedido.Rows.Count > 0)
                    throw new Exception("Ya existe un reembolso de este pedido, realizado anteriormente.");

                // Encodes the checked radio button as one letter, checked in order Total, Parcial,
                // Compensacion; if none of those is checked the type is O.
                string tipodevolucion = "";
                if (optTotal.IsChecked == true)
                    tipodevolucion = "T";
                else
                {
                    if (optParcial.IsChecked == true)
                        tipodevolucion = "P";
                    else
                        tipodevolucion = optCompensacion.IsChecked == true ? "C" : "O";
                }

                // Lookup ids are taken from the cached tables at each combo's selected index. The
                // refund status starts at 1 and Comprobante is left NULL.
                cn.EjecutaConsulta("INSERT INTO sale_order_refunds (sale_order_id, payment_id, TipoDevolucion, Total, Observacion, CLABE, bank_id, Factura, FechaSolicitudDevolucion, FechaEntradaAlmacen, EstatusMercanciaID, refund_status_id, Comprobante, CantidadDevolver) " +
                                   "VALUES (@sale_order_id, @payment_id, @TipoDevolucion, @Total, @Observacion, @CLABE, @bank_id, @Factura, @FechaSolicitudDevolucion, @FechaEntradaAlmacen, @EstatusMercanciaID, @refund_status_id, NULL, @CantidadDevolver)",
                    new MySqlParameter("@sale_order_id", txtPedido.Text),
                    new MySqlParameter("@payment_id",dtMetodoPago.Rows[cmbMetodoPago.SelectedIndex]["payment_id"]),
                    new MySqlParameter("@TipoDevolucion",tipodevolucion),
                    new MySqlParameter("@Total",txtTotal.Text),
                    new MySqlParameter("@Observacion",txtObservacion.Text),
                    new MySqlParameter("@CLABE",txtCLABE.Text),
                    new MySqlParameter("@bank_id",dtBancos.Rows[cmbBanco.SelectedIndex]["id"]),
                    new MySqlParameter("@Factura",txtFactura.Text),
                    new MySqlParameter("@FechaSolicitudDevolucion",dtFechaSolicitud.SelectedDate.Value),
                    new MySqlParameter("@FechaEntradaAlmacen",dtFechaEntrada.SelectedDate.Value),
                    new MySqlParameter("@EstatusMercanciaID",dtEstatusMercancia.Rows[cmbEstatusMercancia.SelectedIndex]["id"]),
                    new MySqlParameter("@refund_status_id",1),
                    new MySqlParameter("@CantidadDevolver",txtCantidad.Text)
                    );

                MessageBox.Show("Reembolso creado correctamente.", "Reembolso creado", MessageBoxButton.OK,
                    MessageBoxImage.Information);
                Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// Looks up the order entered in txtPedido and shows its date, platform, recipient,
        /// product, quantity and price. On any failure it clears those labels and resets the
        /// combos, which also blocks saving until a later search succeeds.
        /// </summary>
        private async void CmdBuscar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                int sale_order_id = 0;
                // The order id must be an integer before the query runs; text such as "A12" stops
                // here.
                if (!int.TryParse(txtPedido.Text, out sale_order_id))
                    throw new Exception("El pedido de Merch debe ser numerico.");

                var cn = new clsConexion();

                // The platform comes from a subquery on customer, and the join yields one row per
                // order detail line.
                var dtPedido = cn.TraeDataTable(
                    "SELECT H.date_add, (SELECT customer_name FROM customer WHERE customer_id=H.customer_id) AS Plataforma, H.shipping_recipient, P.product_name, D.quantity, D.unit_price_tax_inc " +
                    "FROM sale_order_header H JOIN sale_order_detail D on H.sale_order_id = D.sale_order_id JOIN product P ON D.product_id = P.product_id " +
                    "WHERE H.sale_order_id = @sale_order_id ", new MySqlParameter("@sale_order_id", sale_order_id));

                if (dtPedido.Rows.Count == 0)
                    throw new Exception("No existe el pedido.");

                // Only the first detail line is shown, even when the order has several products.
                var dr = dtPedido.Rows[0];
                // The sale date is shown as two-digit day, abbreviated month name and four-digit
                // year, using the current culture.
                lblFechaVenta.Content = Convert.ToDateTime(dr["date_add"].ToString()).ToString("dd/MMM/yyyy");
                lblPlataforma.Content = dr["Plataforma"].ToString();
                lblCliente.Content = dr["shipping_recipient"].ToString();
                lblProducto.Content = dr["product_name"].ToString();
                lblCantidad.Content = dr["quantity"].ToString();
                // The label shows the unit price including tax, formatted as currency in the
                // current culture, not a line total.
                lblTotal.Content =  double.Parse(dr["unit_price_tax_inc"].ToString()).ToString("C");
            }
            catch(Exception ex)
            {
                lblFechaVenta.Content = string.Empty;
                lblPlataforma.Content = string.Empty;
                lblCliente.Content = string.Empty;
                lblProducto.Content = string.Empty;
                lblCantidad.Content = string.Empty;
                lblTotal.Content = string.Empty;
                cmbEstatusMercancia.SelectedIndex = 0;
                cmbMetodoPago.SelectedIndex = 0;
                cmbBanco.SelectedIndex = 0;
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// Pressing Enter in the order box runs the same search as the button; the event args are
        /// passed as null because the search handler does not read them.
        /// </summary>
        private async void TxtPedido_OnKeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            if (e.Key == System.Windows.Input.Key.Return)
            {
                CmdBuscar_OnClick(sender, null);
            }
        }
    }
}
