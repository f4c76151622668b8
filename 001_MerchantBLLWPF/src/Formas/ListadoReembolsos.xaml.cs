using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Microsoft.Win32;
using MySqlConnector;
using Syncfusion.XlsIO;
using MerchantBLLWPF.Modelos;
using System.IO;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace MerchantBLLWPF.Formas
{
    /// <summary>
    /// Lógica de interacción para ListadoReembolsos.xaml
    /// </summary>
    public partial class ListadoReembolsos : UserControl
    {
        /// <summary>
        /// Rows of the latest search, shared by the grid and the Excel export. It stays null until
        /// the search handler has completed once.
        /// </summary>
        private List<gridListadoReembolsos> reembolsos;

        public ListadoReembolsos()
        {
            // The license is registered in the constructor, before InitializeComponent creates the
            // controls, so it is in place before the XlsIO export runs.
            Syncfusion.Licensing.SyncfusionLicenseProvider.RegisterLicense("YOUR-SYNCFUSION-LICENSE-KEY");
            InitializeComponent();
        }

        private void ListadoReembolsos_OnLoaded(object sender, RoutedEventArgs e)
        {
            // The icons are saved under a fixed folder and loaded back by absolute file URI. If
            // the folder is missing, Save throws and the catch shows the message before any list
            // box is filled.
            var rutaBuscar = @"C:\MerchantExportCOL\search.png";
            var rutaAplicar = @"C:\MerchantExportCOL\OK.png";
            var rutaExportar = @"C:\MerchantExportCOL\excel.png";
            cmbReembolso[] opcionesComboProveedor = null;
            cmbReembolso[] opcionesComboCliente = null;
            cmbReembolso[] opcionesComboEstado = null;
            cmbReembolso[] opcionesComboCanal = null;

            try
            {
                // Extraemos las imágenes del archivo de recursos
                Properties.Resources.icons8_search_16.Save(rutaBuscar, System.Drawing.Imaging.ImageFormat.Png);
                Properties.Resources.icons8_ok_16.Save(rutaAplicar, System.Drawing.Imaging.ImageFormat.Png);
                Properties.Resources.Excel_16.Save(rutaExportar, System.Drawing.Imaging.ImageFormat.Png);

                // Instanciamos la clase de conexión y traemos los datos de los ComboBox
                var conexion = new clsConexion();
                // Each lookup query unions a placeholder row with the real rows and sorts by the
                // text column. SelectedIndex = 0 below then selects whichever row sorts first.
                var consulta = conexion.TraeDataTable("SELECT 0 as 'supplier_id', '--Elija una opcion--' as 'supplier_name' UNION SELECT supplier_id, supplier_name FROM supplier WHERE active = 1 ORDER BY 2", new MySqlParameter[] { }, CommandType.Text);
                opcionesComboProveedor = consulta.Rows.Cast<DataRow>().Select(dr => new cmbReembolso { Texto = dr["supplier_name"].ToString(), Valor = dr["supplier_id"].ToString() }).ToArray();
                // Customers come only from order types 1 and 3 added within the last month. Rows
                // are grouped by name, so each customer name appears once.
                consulta = conexion.TraeDataTable("SELECT 0 AS 'customer_id', '--Todos--' AS 'customer_name' UNION SELECT customer_id,customer_name FROM v_getSaleOrderHeaderList WHERE 1=1 AND (sale_order_type_id in (1,3)) AND (date_add>=CURDATE() + INTERVAL '-1' MONTH) GROUP BY customer_name ORDER BY 2", new MySqlParameter[] { }, CommandType.Text);
                opcionesComboCliente = consulta.Rows.Cast<DataRow>().Select(dr => new cmbReembolso { Texto = dr["customer_name"].ToString(), Valor = dr["customer_id"].ToString() }).ToArray();
                consulta = conexion.TraeDataTable("SELECT 0 AS 'sale_order_status_id', '--Todos--' AS 'status_name' UNION SELECT sale_order_status_id,status_name FROM sale_order_status ORDER BY 2", new MySqlParameter[] { }, CommandType.Text);
                opcionesComboEstado = consulta.Rows.Cast<DataRow>().Select(dr => new cmbReembolso { Texto = dr["status_name"].ToString(), Valor = dr["sale_order_status_id"].ToString() }).ToArray();
                consulta = conexion.TraeDataTable("SELECT '--Todos--' AS 'status_name' UNION SELECT status_name FROM sale_mkp_status ORDER BY 1", new MySqlParameter[] { }, CommandType.Text);
                opcionesComboCanal = consulta.Rows.Cast<DataRow>().Select(dr => new cmbReembolso { Texto = dr["status_name"].ToString(), Valor = dr["status_name"].ToString() }).ToArray();

                // Asignamos las imágenes
                imgBuscar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(rutaBuscar));
                imgAplicar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(rutaAplicar));
                imgExportar.Source = new System.Windows.Media.Imaging.BitmapImage(new Uri(rutaExportar));

                // Llenamos los Combox con las opciones traídas
                SupplierIdLB.ItemsSource = opcionesComboProveedor;
                SupplierIdLB.SelectedIndex = 0;
                CustomerIdLB.ItemsSource = opcionesComboCliente;
                CustomerIdLB.SelectedIndex = 0;
                StatusIdLB.ItemsSource = opcionesComboEstado;
                StatusIdLB.SelectedIndex = 0;
                ChannelStatusLB.ItemsSource = opcionesComboCanal;
                ChannelStatusLB.SelectedIndex = 0;
                // The default range runs from today to tomorrow. The search keeps only the date
                // part, so with today as D it covers D 00:00:00 to D+1 23:59:59.
                dtInicio.SelectedDate = DateTime.Now;
                dtFin.SelectedDate = DateTime.Now.AddDays(1);
            }
            catch (Exception ex)
            {
                // Si ocurre un erro, mostramos un mensaje con el error
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private static string AgregaParametros(List<MySqlParameter> parametros, string prefijo, string valores)
        {
            var lista = valores.Split(',');
            parametros.AddRange(lista.Select((valor, indice) => new MySqlParameter($"@{prefijo}{indice}", valor)));
            return string.Join(",", lista.Select((valor, indice) => $"@{prefijo}{indice}"));
        }

        private void CmdBuscar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                // The base query joins each refund to its order header, customer, payment, bank,
                // merchandise state and every detail line with its product. A refund therefore
                // yields one row per order line, and the inner joins drop refunds missing any of
                // these. WHERE 1=1 lets every filter be appended with AND.
                var consulta = "SELECT R.FechaSolicitudDevolucion, soh.date_add, c.customer_name, R.sale_order_id, soh.reference_order_number, soh.shipping_recipient, sopl.payment_name,(CASE WHEN R.TipoDevolucion='T' THEN 'Total' WHEN R.TipoDevolucion='P' THEN 'Parcial' ELSE 'Compensacion' END) AS TipoDevolucion, p.product_name, sod.quantity, sod.unit_price_tax_inc, (sod.quantity*sod.unit_price_tax_inc) AS Total, R.Observacion, R.CLABE, bn.bank_name, R.Factura, R.FechaEntradaAlmacen, IF(R.Comprobante IS NULL,'No','Si') AS TieneComprobante FROM sale_order_refunds R JOIN sale_order_header soh on R.sale_order_id = soh.sale_order_id JOIN customer c on soh.customer_id = c.customer_id JOIN sale_order_payment_list sopl on R.payment_id = sopl.payment_id JOIN sale_order_detail sod on soh.sale_order_id = sod.sale_order_id JOIN product p on sod.product_id = p.product_id JOIN bank_name bn on R.bank_id = bn.id JOIN return_merchandise_state S ON R.EstatusMercanciaID = S.id WHERE 1=1 ";
                var parametros = new List<MySqlParameter>();
                // The selected values of each list box are joined with a trailing comma, and the
                // last comma is then cut off. With no selection the string stays empty and that
                // filter is skipped.
                var campoCliente = CustomerIdLB.SelectedItems.Cast<cmbReembolso>().Aggregate(string.Empty, (current, item) => current + item.Valor + ",");
                if (campoCliente.Length > 0)
                    campoCliente = campoCliente.Substring(0, campoCliente.Length - 1);
                var campoProveedor = SupplierIdLB.SelectedItems.Cast<cmbReembolso>().Aggregate(string.Empty, (current, item) => current + item.Valor + ",");
                if (campoProveedor.Length > 0)
                    campoProveedor = campoProveedor.Substring(0, campoProveedor.Length - 1);
                var campoEstado = StatusIdLB.SelectedItems.Cast<cmbReembolso>().Aggregate(string.Empty, (current, item) => current + item.Valor + ",");
                if (campoEstado.Length > 0)
                    campoEstado = campoEstado.Substring(0, campoEstado.Length - 1);
                var campoCanal = ChannelStatusLB.SelectedItems.Cast<cmbReembolso>().Aggregate(string.Empty, (current, item) => current + item.Valor + ",");
                if (campoCanal.Length > 0)
                    campoCanal = campoCanal.Substring(0, campoCanal.Length - 1);
                var campoTexto = SearchTxt.Text;
                // Only the date part of each picker is kept. The time is added back as 00:00:00
                // and 23:59:59 when the parameters are built.
                var fechaMinima = dtInicio.SelectedDate.Value.ToString("yyyy-MM-dd");
                var fechaMaxima = dtFin.SelectedDate.Value.ToString("yyyy-MM-dd");

                // Revisamos los filtros y los añadimos a la consulta como corresponda
                if (campoTexto.Length > 3)
                {
                    var valoresTexto = AgregaParametros(parametros, "texto", campoTexto);
                    consulta += $" AND (R.sale_order_id in ({valoresTexto}) OR soh.reference_order_number in ({valoresTexto}) OR soh.shipping_recipient in ({valoresTexto}) ) ";
                }


                if ((bool)chb_FilterByDate.IsChecked)
                {
                    // An inverted range resets both pickers to now and throws. The catch turns
                    // this into a message box, and no query runs.
                    if (dtInicio.SelectedDate.Value > dtFin.SelectedDate.Value)
                    {
                        dtInicio.SelectedDate = DateTime.Now;
                        dtFin.SelectedDate = DateTime.Now;
                        throw new Exception("La fecha final debe ser posterior a la inicial.");
                    }
                }
                else
                {
                    // "0" marks the dates as unused, so the date block below falls back to the
                    // last two months.
                    fechaMinima = "0";
                    fechaMaxima = "0";
                }

                // A filter is skipped only when its value is exactly "0", meaning just the
                // placeholder is selected. If the placeholder is selected together with other
                // items, "0" stays in the list and is sent into IN.
                if (campoCliente.Length > 0 && campoCliente != "0")
                    consulta += $" AND soh.customer_id in ({AgregaParametros(parametros, "cliente", campoCliente)}) ";

                if (campoProveedor.Length > 0 && campoProveedor != "0")
                    consulta += $" AND p.supplier_id in ({AgregaParametros(parametros, "proveedor", campoProveedor)}) ";

                if (campoEstado.Length > 0 && campoEstado != "0")
                    consulta += $" AND sod.sale_order_status_id in ({AgregaParametros(parametros, "estado", campoEstado)}) ";

                if (campoCanal.Length > 0 && campoCanal != "0")
                    if (campoCanal != "--Todos--")
                    {
                        var valoresCanal = AgregaParametros(parametros, "canal", campoCanal);
                        consulta += $" AND (soh.shipping_substatus IN ({valoresCanal}) OR `soh`.`shipping_status` in ({valoresCanal}) ) ";
                    }

                // With the date filter on, the range runs from the minimum date at 00:00:00 to the
                // maximum date at 23:59:59. Equal dates give one full day. With the filter off,
                // only requests from the two months before today are listed.
                if (fechaMinima != "0" && fechaMaxima != "0")
                {
                    parametros.Add(new MySqlParameter("@fechaMinima", $"{fechaMinima} 00:00:00"));
                    if (fechaMinima == fechaMaxima)
                        parametros.Add(new MySqlParameter("@fechaMaxima", $"{fechaMinima} 23:59:59"));
                    else
                        parametros.Add(new MySqlParameter("@fechaMaxima", $"{fechaMaxima} 23:59:59"));
                    consulta += " AND R.FechaSolicitudDevolucion BETWEEN @fechaMinima AND @fechaMaxima ";
                }
                else consulta += " AND R.FechaSolicitudDevolucion >= (DATE_SUB(CURDATE(), INTERVAL 2 MONTH)) ";
                var conexion = new clsConexion();
                // The same parametros list that received every placeholder above is passed here,
                // so each @name in the query has its value.
                var tabla = conexion.TraeDataTable(consulta, parametros.ToArray(), CommandType.Text);
                // Each row becomes a gridListadoReembolsos. Quantity and prices are parsed from
                // their string form, and Total and unit price are formatted as currency with "C"
                // under the current culture, so the grid and the export hold text, not numbers. A
                // null quantity or price makes Parse throw and the whole search ends in the error
                // message.
                reembolsos = tabla.Rows.Cast<DataRow>().Select(dr => new gridListadoReembolsos
                {
                    sale_order_id = dr["sale_order_id"].ToString(),
                    quantity = int.Parse(dr["quantity"].ToString()),
                    CLABE = dr["CLABE"].ToString(),
                    Factura = dr["Factura"].ToString(),
                    FechaEntradaAlmacen = dr["FechaEntradaAlmacen"].ToString(),
                    FechaSolicitudDevolucion = dr["FechaSolicitudDevolucion"].ToString(),
                    Observacion = dr["Observacion"].ToString(),
                    TipoDevolucion = dr["TipoDevolucion"].ToString(),
                    Total = decimal.Parse(dr["Total"].ToString()).ToString("C"),
                    bank_name = dr["bank_name"].ToString(),
                    customer_name = dr["customer_name"].ToString(),
                    date_add = dr["date_add"].ToString(),
                    payment_name = dr["payment_name"].ToString(),
                    product_name = dr["product_name"].ToString(),
                    reference_order_number = dr["reference_order_number"].ToString(),
                    shipping_recipient = dr["shipping_recipient"].ToString(),
                    unit_price_tax_inc = decimal.Parse(dr["unit_price_tax_inc"].ToString()).ToString("C"),
                    TieneComprobante = dr["TieneComprobante"].ToString()
                }).ToList();

                // Llenamos el DataGrid con los datos traídos
                gridReembolsos.ItemsSource = reembolsos;
            }
            catch (Exception ex)
            {
                // Si ocurre un erro, mostramos un mensaje con el error
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// Runs the action chosen in cmbAccion on the refund in the first selected cell. Index 0
        /// attaches a PDF receipt, 1 opens the stored receipt and 2 sets refund_status_id to 2. Any
        /// other index does nothing.
        /// </summary>
        private void CmdAplicar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                //Revisamos que el usuario haya seleccionado ya una celda
                if (gridReembolsos.SelectedCells.Count == 0)
                    throw new Exception("No ha seleccionado ningun reembolso.");

                //Obtenemos el número de reembolso de la celda seleccionada
                var numeroReembolso = ((gridListadoReembolsos)(gridReembolsos.SelectedCells[0].Item)).sale_order_id;
                var conexion = new clsConexion();
                var datosReembolso = conexion.TraeDataTable("SELECT * FROM sale_order_refunds WHERE sale_order_id=@sale_order_id",
                    new MySqlParameter[]
                    {
                        new MySqlParameter("@sale_order_id", numeroReembolso)
                    }, CommandType.Text);
                // Only the first matching refund row is used. If no row exists, Rows[0] throws and
                // the catch shows the message.
                var filaReembolso = datosReembolso.Rows[0];

                switch (cmbAccion.SelectedIndex)
                {
                    case 0: //Adjuntar comprobante
                        var manejadorOpenFile = new OpenFileDialog
                        {
                            Title = "Adjuntar comprobante",
                            Filter = "Archivos PDF (*.pdf)|*.pdf"
                        };
                        // adelante becomes false only when a receipt already exists and the user
                        // answers No. In that case the file dialog never opens.
                        var adelante = true;

                        //Revisamos que el reembolso no ya tenga un comprobante
                        if (!filaReembolso.IsNull("Comprobante"))
                            if (MessageBox.Show($"El reembolso {numeroReembolso} ya tiene un comprobante adjuntado. ¿Desea reemplazarlo?", "Reemplazar comprobante", MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.No)
                                adelante = false;

                        // The bytes of the whole PDF are stored in Comprobante, replacing any
                        // earlier receipt. Cancelling the dialog leaves the row unchanged.
                        if (adelante)
                            if ((bool)manejadorOpenFile.ShowDialog())
                            {
                                //Si el usuario seleccionó el archivo, lo guardamos en la base de datos
                                conexion.EjecutaConsulta("UPDATE sale_order_refunds SET Comprobante=@Comprobante WHERE sale_order_id=@sale_order_id",
                                    new MySqlParameter[]
                                    {
                                        new MySqlParameter("@Comprobante", File.ReadAllBytes(manejadorOpenFile.FileName)),
                                        new MySqlParameter("@sale_order_id", numeroReembolso)
                                    },CommandType.Text);
                                MessageBox.Show("Comprobante adjuntado correctamente.", "Comprobante adjuntado",
                                    MessageBoxButton.OK, MessageBoxImage.Information);
                            }
                        break;
                    case 1: //Descargar comprobante

                        //Si no tiene comprobante, mostramos un mensaje de error
                        if (filaReembolso.IsNull("Comprobante"))
                            throw new Exception($"El reembolso {numeroReembolso} no tiene ningun comprobante adjuntado.");

                        //Si llegamos hasta aquí, descargamos y extraemos el comprobante, y lo abrimos
                        var archivo = @"C:\MerchantExportCOL\Temp.pdf";
                        // The receipt is written to one fixed file, overwriting the previous one,
                        // and a process is then started with that file path.
                        File.WriteAllBytes(archivo, (byte[])filaReembolso["Comprobante"]);
                        using (var documento = new System.Diagnostics.Process { StartInfo = new System.Diagnostics.ProcessStartInfo(archivo) })
                            documento.Start();
                        break;
                    case 2: //Autorizar reembolso
                        if (MessageBox.Show($"¿Desea cambiar el estatus del reembolso {numeroReembolso} a Autorizado?", "Autorizar reembolso", MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
                        {
                            // The status is set to 2 whatever its current value, and only after
                            // the user confirms.
                            conexion.EjecutaConsulta($"UPDATE sale_order_refunds SET refund_status_id=2 WHERE sale_order_id=@sale_order_id",
                                new MySqlParameter[]
                                {
                                    new MySqlParameter("@sale_order_id", numeroReembolso)
                                }, CommandType.Text);
                            MessageBox.Show("Reembolso autorizado correctamente.", "Reembolso autorizado",
                                MessageBoxButton.OK, MessageBoxImage.Information);
                        }
                        break;
                }
            }
            catch (Exception ex)
            {
                // Si ocurre un erro, mostramos un mensaje con el error
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void GridReembolsos_OnMouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            try
            {
                // Opens the Reembolsos window modally in edit mode for the refund in the first
                // selected cell. With nothing selected, SelectedCells[0] throws and the error
                // message is shown instead.
                var win = new Reembolsos { UserId = 0, EsEdicion = true, SaleOrderID = ((gridListadoReembolsos)gridReembolsos.SelectedCells[0].Item).sale_order_id };
                win.ShowDialog();
            }
            catch (Exception ex)
            {
                // Si ocurre un erro, mostramos un mensaje con el error
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        /// <summary>
        /// The workbook is built from reembolsos before asking for a file name. The header row
        /// comes from the property names and the data starts at A1. Cancelling the save dialog
        /// discards the workbook when the engine is disposed.
        /// </summary>
        private void CmdExportar_OnClick(object sender, RoutedEventArgs e)
        {
            try
            {
                using (var excelEngine = new ExcelEngine())
                {
                    var application = excelEngine.Excel;
                    application.DefaultVersion = ExcelVersion.Excel2016;
                    var workbook = application.Workbooks.Create(1);
                    var worksheet = workbook.Worksheets[0];
                    worksheet.ImportData(reembolsos, 1, 1, true);
                    var manejadorSaveFile = new SaveFileDialog { Filter = "Archivo de Excel (*.xlsx)|*.xlsx", Title = "Guardar archivo" };
                    if ((bool)manejadorSaveFile.ShowDialog())
                    {
                        workbook.SaveAs(manejadorSaveFile.FileName);
                        MessageBox.Show("Archivo guardado correctamente.", "Archivo guardado", MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                }
            }
            catch (Exception ex)
            {
                // Si ocurre un erro, mostramos un mensaje con el error
                MessageBox.Show(ex.Message, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }

        private void GridReembolsos_OnSelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // When a change only removes items, the first removed item is selected again. This
            // keeps a row selected after the user clicks.
            if (sender is DataGrid dg && e.AddedItems.Count == 0 && e.RemovedItems.Count > 0)
                dg.SelectedItem = e.RemovedItems[0];
        }

        private void GridReembolsos_OnSelectedCellsChanged(object sender, SelectedCellsChangedEventArgs e)
        {
            // When a change only removes cells, the first removed cell is assigned back to
            // SelectedItem.
            if (sender is DataGrid dg && e.AddedCells.Count == 0 && e.RemovedCells.Count > 0)
                dg.SelectedItem = e.RemovedCells[0];
        }
    }
}
