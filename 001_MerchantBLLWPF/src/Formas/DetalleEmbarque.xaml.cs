/*
 * Shows the lines of one batch in a grid, either a shipment manifest or a return manifest
 * depending on EsEmbarque, exports them to an Excel file and sends checked lines to a stored
 * procedure. The caller sets Batch, EsEmbarque, Total and Sincronizados before the window loads.
 * The Loaded handler runs one of two queries filtered by Batch, maps each row into a
 * gridDetalleEmbarque and keeps the list in detalle. Export and synchronisation both read that
 * same list, so they only have data after a successful load. After synchronising, the Loaded
 * handler is called again to re-query and rebind the grid.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows;
using MerchantBLLWPF.Modelos;
using Microsoft.Win32;
using MySqlConnector;
using Syncfusion.XlsIO;

namespace MerchantBLLWPF.Formas
{
    public partial class DetalleEmbarque : Window
    {
        /// <summary>
        /// Rows of the current batch as bound to the grid. It is null until the first load
        /// succeeds, is replaced by a fresh list on every reload, and is the source for both export
        /// and synchronisation.
        /// </summary>
        private List<gridDetalleEmbarque> detalle;
        public string Batch { get; set; }
        /// <summary>
        /// Total and Sincronizados are only displayed as given; nothing here recomputes them from
        /// the loaded rows.
        /// </summary>
        public int Total { get; set; }
        public int Sincronizados { get; set; }
        /// <summary>
        /// Chooses the query, the window title and whether the two extra grid columns are shown:
        /// true reads shipment_manifest, false reads return_manifest.
        /// </summary>
        public bool EsEmbarque { get; set; }

        public DetalleEmbarque()
        {
            // Registered before InitializeComponent so the Syncfusion license is in place before
            // any control from the XAML is created.
            Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense("YOUR_SYNCFUSION_LICENSE_KEY");
            InitializeComponent();
        }

        private void CmdPrueba_OnClick(object sender, RoutedEventArgs e)
        {
        }

        private void SaleOrderPays_OnLoaded(object sender, RoutedEventArgs e)
        {
            try
            {
                // The icon is written from the embedded resource to a fixed file path and then
                // loaded from that path; any failure, such as a missing folder, is swallowed so
                // the grid still loads without the icon.
                try
                {
                    var dirPath = @"C:\MerchantExportCOL\excel.png";
                    Properties.Resources.Excel_16.Save(dirPath, System.Drawing.Imaging.ImageFormat.Png);
                    imgExportar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(dirPath));
                }
                catch
                {
                }

                var clsC = new clsConexion();
                Title = EsEmbarque ? "Detalle Embarque" : "Detalle Recepcion Paquete";
                // Both queries take @batch as a parameter. The shipment query takes seller_sku,
                // codebar, avg_cost, is_kit and quantity from the first sale_order_detail row of
                // the order, with '' or 0 when there is none. The return query looks up each field
                // by trackingNumber_return first and falls back to a detail row whose
                // trackingNumber_forward equals the manifest's return tracking number. Its left
                // joins to return_detail, return_header and return_reason supply reason_name, so a
                // tracking number whose detail rows have different reasons yields one row per
                // distinct reason.
                var dt = clsC.TraeDataTable(EsEmbarque ? @"SELECT 'false' as chk, E.id, E.tracking_number, C.carrier_name, E.batch, A.warehouse_name, U.user_name, E.date_created, E.date_printed, E.date_sync, E.sale_order_id, IFNULL((SELECT lcase(P.seller_sku) FROM sale_order_detail D JOIN product P ON D.product_id = P.product_id WHERE D.sale_order_id = E.sale_order_id limit 1), '') AS seller_sku, IFNULL((SELECT codebar FROM sale_order_detail D JOIN product P ON D.product_id = P.product_id WHERE D.sale_order_id = E.sale_order_id limit 1), '') AS codebar, IFNULL((SELECT P.avg_cost FROM sale_order_detail D JOIN product_avg_cost P ON D.product_id = P.product_id WHERE D.sale_order_id = E.sale_order_id limit 1 ), '') AS avg_cost, IFNULL((SELECT P.is_kit FROM sale_order_detail D JOIN product P ON D.product_id = P.product_id WHERE D.sale_order_id = E.sale_order_id limit 1), '') AS is_kit, IFNULL((SELECT quantity FROM sale_order_detail WHERE sale_order_id = E.sale_order_id limit 1), 0) AS quantity,'' AS reason_name, '' AS customer_name FROM shipment_manifest E JOIN carrier C ON E.carrier_id = C.carrier_id JOIN `user` U ON E.user_id = U.user_id JOIN warehouse A ON E.warehouse_id = A.warehouse_id WHERE E.batch =  @batch" : @"SELECT DISTINCT 'false' as chk, E.id, E.trackingnumber_return AS tracking_number, C.carrier_name, E.batch, A.warehouse_name, U.user_name, E.date_created, '' AS date_printed,
                E.date_sync, IFNULL((SELECT H.sale_order_id FROM return_header H JOIN return_detail D ON H.id_return = D.id_return
                        WHERE D.trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), (SELECT H.sale_order_id
                                   FROM return_header H
                                            JOIN return_detail D ON H.id_return = D.id_return
                                   WHERE D.trackingNumber_forward = E.trackingnumber_return
                                   LIMIT 1)) AS sale_order_id,
                IFNULL((SELECT lcase(P.seller_sku)
                        FROM return_detail D
                                 JOIN product P ON D.product_id = P.product_id
                        WHERE trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), (SELECT lcase(P.seller_sku)
                                   FROM return_detail D
                                            JOIN product P ON D.product_id = P.product_id
                                   WHERE D.trackingNumber_forward = E.trackingnumber_return
                                   LIMIT 1)) AS seller_sku,
                                IFNULL((SELECT P.codebar
                        FROM return_detail D
                                 JOIN product P ON D.product_id = P.product_id
                        WHERE trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), (SELECT P.codebar
                                   FROM return_detail D
                                            JOIN product P ON D.product_id = P.product_id
                                   WHERE D.trackingNumber_forward = E.trackingnumber_return
                                   LIMIT 1)) AS codebar,
                IFNULL((SELECT P.avg_cost
                        FROM return_detail D
                                 JOIN product_avg_cost P ON D.product_id = P.product_id
                        WHERE trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), (SELECT P.avg_cost
                                   FROM return_detail D
                                            JOIN merchantu.product_avg_cost P ON D.product_id = P.product_id
                                   WHERE D.trackingNumber_forward = E.trackingnumber_return
                                   LIMIT 1)) AS avg_cost,
                IFNULL((SELECT P.is_kit
                        FROM return_detail D
                                 JOIN product P ON D.product_id = P.product_id
                        WHERE D.trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), (SELECT P.is_kit
                                   FROM return_detail D
                                            JOIN product P ON D.product_id = P.product_id
                                   WHERE D.trackingNumber_forward = E.trackingnumber_return
                                   LIMIT 1)) AS is_kit,
                IFNULL((SELECT quantity
                        FROM return_detail
                        WHERE trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), 0)         AS quantity,
                SS.reason_name,
                IFNULL((SELECT CC.customer_name
                        FROM return_header H
                                 JOIN return_detail D ON H.id_return = D.id_return
                                 JOIN sale_order_header soh ON soh.sale_order_id = H.sale_order_id
                                 JOIN customer CC ON soh.customer_id = CC.customer_id
                        WHERE D.trackingNumber_return = E.trackingnumber_return
                        LIMIT 1), (SELECT CC.customer_name
                                   FROM return_header H
                                            JOIN return_detail D ON H.id_return = D.id_return
                                            JOIN sale_order_header soh ON soh.sale_order_id = H.sale_order_id
                                            JOIN customer CC ON soh.customer_id = CC.customer_id
                                   WHERE D.trackingNumber_forward = E.trackingnumber_return
                                   LIMIT 1)) AS customer_name
                                FROM return_manifest E
                                         JOIN carrier C ON E.carrier_id = C.carrier_id
                                         JOIN user U ON E.user_id = U.user_id
                                         JOIN warehouse A ON E.warehouse_id = A.warehouse_id
                                         LEFT JOIN return_detail DD ON E.trackingnumber_return = DD.trackingNumber_return
                                         LEFT JOIN return_header HH ON DD.id_return = HH.id_return
                                         LEFT JOIN return_reason SS ON SS.id = HH.return_reason_id
                                WHERE E.batch = @batch", new MySqlParameter[]
                {
                    new MySqlParameter("@batch", Batch)
                }, CommandType.Text);
                // Every column is read as text, and a database NULL becomes an empty string. chk
                // is 'false' in both queries, so every row starts unchecked. id and quantity go
                // through int.Parse; quantity is never NULL because both queries default it to 0.
                // is_kit maps "1" to "Si" and anything else, including the empty default, to "No".
                detalle = dt.Rows.Cast<DataRow>().Select(dr => new gridDetalleEmbarque
                {
                    chk = dr["chk"].ToString() == "false" ? false : true,
                    batch = dr["batch"].ToString(),
                    sale_order_id = dr["sale_order_id"].ToString(),
                    seller_sku = dr["seller_sku"].ToString(),
                    codebar = dr["codebar"].ToString(),
                    avg_cost = dr["avg_cost"].ToString(),
                    tracking_number = dr["tracking_number"].ToString(),
                    carrier_name = dr["carrier_name"].ToString(),
                    date_created = dr["date_created"].ToString(),
                    date_printed = dr["date_printed"].ToString(),
                    date_sync = dr["date_sync"].ToString(),
                    id = int.Parse(dr["id"].ToString()),
                    user_name = dr["user_name"].ToString(),
                    warehouse_name = dr["warehouse_name"].ToString(),
                    is_kit = dr["is_kit"].ToString() == "1" ? "Si" : "No",
                    quantity = int.Parse(dr["quantity"].ToString()),
                    return_name = dr["reason_name"].ToString(),
                    customer_name = dr["customer_name"].ToString()
                }).ToList();
                // Return mode makes the grid columns at index 16 and 17 visible; in shipment mode
                // their visibility stays as the XAML sets it.
                if (!EsEmbarque)
                {
                    gridEmbarque.Columns[16].Visibility = Visibility.Visible;
                    gridEmbarque.Columns[17].Visibility = Visibility.Visible;
                }
                gridEmbarque.ItemsSource = detalle;
                // N0 uses the current culture's group separator with no decimals, so 12345 shows
                // as 12,345 in an English culture.
                lblTotal.Content = Total.ToString("N0");
                lblSincronizados.Content = Sincronizados.ToString("N0");
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void CmdExportar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                // The engine is disposed when the using block ends, after the optional save.
                using (var engine = new ExcelEngine())
                {
                    var application = engine.Excel;
                    application.DefaultVersion = ExcelVersion.Excel2016;
                    var workbook = application.Workbooks.Create(1);
                    var worksheet = workbook.Worksheets[0];
                    // Writes the public properties of each item as columns, with their names as
                    // headers in row 1 and data from row 2. If no load has succeeded, detalle is
                    // null and the resulting exception is shown by the catch below.
                    worksheet.ImportData(detalle, 1, 1, true);
                    var dialog = new SaveFileDialog
                    {
                        Filter = "Archivo de Excel (*.xlsx)|*.xlsx",
                        Title = "Guardar archivo"
                    };
                    // ShowDialog returns a nullable bool; Cancel gives false, so the workbook is
                    // discarded without writing a file.
                    if (dialog.ShowDialog().Value)
                    {
                        workbook.SaveAs(dialog.FileName);
                        MessageBox.Show("Archivo guardado correctamente.", "Archivo guardado",
                            MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// Calls SP_ReturnManifestDetail once per checked row with its batch and tracking number,
        /// in both shipment and return mode, each time through a new clsConexion. An exception
        /// stops the loop: rows sent before it stay sent and later ones are not sent. With an empty
        /// list nothing runs and no message appears; with rows but none checked, the success
        /// message still shows.
        /// </summary>
        private void cmdSincronizar_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                if (detalle.Count > 0)
                {
                    foreach (var det in detalle)
                    {
                        if (det.chk)
                        {
                            var cnx = new clsConexion();
                            cnx.EjecutaConsulta("SP_ReturnManifestDetail", new MySqlParameter[]
                            {
                                new MySqlParameter("in_batch", MySqlDbType.VarString) {Value = det.batch.ToString()},
                                new MySqlParameter("in_guia", MySqlDbType.VarString)
                                    {Value = det.tracking_number.ToString()}
                            }, CommandType.StoredProcedure);
                        }
                    }

                    MessageBox.Show("Proceso termiando correctamente.", "Sincronización", MessageBoxButton.OK,
                        MessageBoxImage.Information);
                    // Reloading re-queries the batch and rebinds the grid, which also clears every
                    // checkbox; the Total and Sincronizados labels keep the values the caller set.
                    SaleOrderPays_OnLoaded(sender, e);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }
    }
}
