/*
 * Reads Excel workbooks with Syncfusion XlsIO and moves their rows either into MySQL or out to an
 * invoicing request sent through clsAutoFactura. Each public method opens the workbook itself and
 * picks a sheet by a one-based number (hoja - 1). Most methods then export the used range as a
 * DataTable whose column names come from the first row. ImportaExcel inserts rows into
 * invoice_info in batches. EnviaAF looks up each order's product category, sends one request per
 * order and records the outcome in autofactura_request, logging per-row failures to files.
 */
using MySqlConnector;
using Syncfusion.XlsIO;
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Has no fields; each call creates its own ExcelEngine and, where needed, its own clsConexion,
    /// so nothing is carried between calls.
    /// </summary>
    public class clsImportaExcel
    {
        /// <summary>
        /// Opens the workbook only to count its worksheets, then closes it and frees the engine;
        /// the count is returned as a byte, the same type as the sheet number the other methods
        /// take.
        /// </summary>
        public byte VerificaExcel(string archivo)
        {
            ExcelEngine excelEngine = new ExcelEngine();
            IApplication application = excelEngine.Excel;
            application.DefaultVersion = ExcelVersion.Excel2016;

            //Load the workbook
            IWorkbook workbook = application.Workbooks.Open(archivo);
            int hojas = workbook.Worksheets.Count;
            workbook.Close();
            excelEngine.Dispose();

            return (byte)hojas;
        }

        /// <summary>
        /// Inserts every data row of sheet hoja into invoice_info, with at most 100 rows per INSERT
        /// statement; for example, 250 rows give three statements holding 100, 100 and 50 value
        /// groups. Each named column must exist, or the DataRow indexer throws.
        /// </summary>
        public void ImportaExcel(string archivo, byte hoja)
        {
            ExcelEngine excelEngine = new ExcelEngine();
            IApplication application = excelEngine.Excel;
            application.DefaultVersion = ExcelVersion.Excel2016;

            //Load the workbook
            IWorkbook workbook = application.Workbooks.Open(archivo);
            IWorksheet worksheet = workbook.Worksheets[hoja - 1];
            

            //Getting DataTable from worksheet 
            DataTable rows = worksheet.ExportDataTable(worksheet.UsedRange, ExcelExportDataTableOptions.ColumnNames);
            workbook.Close();
            excelEngine.Dispose();
            // row is the index of the next row not yet sent and carries across batches.
            int row = 0;
            try
            {
                // Each pass builds and runs one multi-row INSERT; a sheet with no data rows never
                // enters the loop, so no statement is sent.
                while( row < rows.Rows.Count )
                {
                    string sql = "INSERT INTO invoice_info (reference_order_number, folio, serie, UUID, date_created, email, invoice_date, type, sale_order_id, SAT_status) VALUES ";
                    // i numbers the parameters inside the current batch and restarts at 0, so
                    // names like @ref0 repeat across statements but never within one.
                    int i = 0;
                    List<MySqlParameter> parametros = new List<MySqlParameter>();
                    
                    for ( int r = row; r < rows.Rows.Count; r++ )
                    {
                        DataRow datarow = rows.Rows[r];
                        string datecreated = string.Empty;

                        // Dates go into the SQL text as quoted yyyy-MM-dd literals, or NULL when
                        // the cell does not parse under the current culture; all other cell values
                        // travel as parameters.
                        if(DateTime.TryParse(datarow["fecha de venta"].ToString(), out DateTime dtc))
                            datecreated = "'" + dtc.ToString("yyyy-MM-dd") + "'";
                        else
                            datecreated = "NULL";
                        string invoicedate = string.Empty;
                        if (DateTime.TryParse(datarow["fecha de venta"].ToString(), out DateTime dti))
                            invoicedate = "'" + dti.ToString("yyyy-MM-dd") + "'";
                        else
                            invoicedate = "NULL";
                        // Each row adds one value group ending in a comma; email is always empty
                        // and type always 'Factura'.
                        sql += "(@ref" + i + ", @folio" + i + ", @serie" + i + ", @uuid" + i + ", " + datecreated + ", '', " + invoicedate + ", 'Factura', @so" + i + ", @sat" + i + "),";
                        parametros.Add(new MySqlParameter("@ref" + i, datarow["no.Ordenplataforma"]?.ToString()));
                        parametros.Add(new MySqlParameter("@folio" + i, datarow["Folio"]?.ToString()));
                        parametros.Add(new MySqlParameter("@serie" + i, datarow["Serie"]?.ToString()));
                        parametros.Add(new MySqlParameter("@uuid" + i, datarow["UUID"]?.ToString()));
                        parametros.Add(new MySqlParameter("@so" + i, datarow["sale_order_id"]?.ToString()));
                        parametros.Add(new MySqlParameter("@sat" + i, datarow["EstadoSAT"]?.ToString()));
                        i++;
                        row = r + 1;
                        // After the 100th row of a batch the inner loop stops; starting at row
                        // 100, rows 100 to 199 go in and row becomes 200.
                        if(i == 100)
                        {
                            break;
                        }
                    }

                    // Drops the comma left after the last value group.
                    sql = sql.Substring(0, sql.Length - 1);

                    clsConexion conexion = new clsConexion();
                    // Each batch runs as its own statement, so when a later batch fails the
                    // earlier ones have already been executed.
                    conexion.EjecutaConsulta( sql, parametros.ToArray(), CommandType.Text );

                    if (row >= rows.Rows.Count)
                    {
                        break;
                    }
                }
               

            } catch (Exception ex) {
                throw ex;
            }
            
           
        }

        /// <summary>
        /// Sends one invoice request per order row of sheet hoja. All matching products are fetched
        /// in one query first. A failure on a single row is written to a log file and the next row
        /// goes on, while a failure outside the row loop ends the run with an error dialog.
        /// </summary>
        public void EnviaAF(string archivo, byte hoja)
        {
            try
            {
                ExcelEngine excelEngine = new ExcelEngine();
                IApplication application = excelEngine.Excel;
                application.DefaultVersion = ExcelVersion.Excel2016;

                //Load the workbook
                IWorkbook workbook = application.Workbooks.Open(archivo);
                IWorksheet worksheet = workbook.Worksheets[hoja - 1];

                DataTable orders = worksheet.ExportDataTable(worksheet.UsedRange, ExcelExportDataTableOptions.ColumnNames);
                workbook.Close();
                excelEngine.Dispose();

                clsConexion conexion = new clsConexion();
                // Builds the placeholder list; with three rows it is "@so0,@so1,@so2," and becomes
                // "@so0,@so1,@so2" after the trailing comma is cut below.
                string skus = string.Concat(orders.Rows.Cast<DataRow>().Select((dr, k) => "@so" + k + ","));
                MySqlParameter[] parametrosSkus = orders.Rows.Cast<DataRow>().Select((dr, k) => new MySqlParameter("@so" + k, dr["SKU de la publicación"]?.ToString())).ToArray();
                
                skus = skus.Substring(0, skus.Length - 1);

                // The same placeholders fill both IN lists, so a SKU matches a product by either
                // seller_sku or reference.
                DataTable productData = conexion.TraeDataTable("SELECT product_id, category_id, product_name, seller_sku, reference FROM product WHERE seller_sku IN (" + skus + ") OR reference IN (" + skus + ")", parametrosSkus, CommandType.Text);

                foreach (DataRow order in orders.Rows)
                {
                    string salordid = string.Empty;
                    
                    // Each row has its own try so that one bad order does not stop the rest.
                    try
                    {
                        salordid = order["sale_order_id"].ToString();
                        string refOrderNumber = order["Número de operación"].ToString(); //Reference Order Number
                        string customerid = order["customer_id"].ToString();
                        string title = order["Título"].ToString();
                        // The sheet price is divided by 1.16 before sending; 116 becomes 100. Text
                        // that does not parse under the current culture throws, and the row is
                        // logged.
                        double unitPrice = double.Parse(order["Precio unitario"].ToString()) / 1.16;
                        // Quantity must fit in a byte (0 to 255), or byte.Parse throws and the row
                        // is logged as failed.
                        byte quantity = byte.Parse(order["Cantidad"].ToString());
                        
                        // Single quotes are doubled because the SKU is placed inside a
                        // DataTable.Select filter string, where a lone quote would end the
                        // literal.
                        string skuFiltro = order["SKU de la publicación"]?.ToString().Replace("'", "''");
                        DataRow[] products = productData.Select("seller_sku = '" + skuFiltro + "' OR reference = '" + skuFiltro + "'");
                        string category = string.Empty;

                        // When no preloaded product matches, the database is queried again with
                        // all spaces removed from the SKU; if that also finds nothing, Rows[0]
                        // throws and the row is logged.
                        if (products.Length == 0){
                            DataTable extraproduct = conexion.TraeDataTable("SELECT product_id, category_id, product_name, seller_sku, reference FROM product WHERE seller_sku = @sku OR reference = @sku", new MySqlParameter[] { new MySqlParameter("@sku", order["SKU de la publicación"].ToString().Replace(" ", string.Empty)) }, CommandType.Text);
                            category = extraproduct.Rows[0]["category_id"].ToString();
                        }
                        else
                            category = products[0]["category_id"].ToString();

                        string param1 = "items[0][stock_id]=" + category;
                        string param2 = "items[0][description]=" + Uri.EscapeDataString(refOrderNumber + "_" + salordid + "_" + order["Título"]?.ToString());
                        // ToString uses the current culture, so the decimal separator sent follows
                        // it.
                        string param3 = "items[0][price]=" + unitPrice.ToString();
                        string param4 = "items[0][discount]=0";
                        string param5 = "items[0][qty]=" + quantity.ToString();
                        // The item fields are joined with '&', the trailing '&' is cut, and ref is
                        // put first, giving for example
                        // "ref=123_456_G&items[0][stock_id]=7&...&items[0][qty]=2".
                        string parameters = param1 + "&" + param2 + "&" + param3 + "&" + param4 + "&" + param5 + "&";
                        string parameters2 = "ref=" + Uri.EscapeDataString(refOrderNumber + "_" + salordid + "_G");
                        parameters = parameters.Substring(0, parameters.Length - 1);
                        parameters = parameters2 + "&" + parameters;
                        clsAutoFactura autofactura = new clsAutoFactura();

                        RespuestaAutoFactura respuestaEnviar = autofactura.Enviar(parameters);

                        // Any response containing "OK", in any case, counts as success; otherwise
                        // the request is stored with response_id '0' and then thrown, so the catch
                        // below also writes it to a log file.
                        if (respuestaEnviar.msg.IndexOf("OK", StringComparison.CurrentCultureIgnoreCase) < 0)
                        {
                            conexion.EjecutaConsulta("INSERT INTO autofactura_request (sale_order_id,reference_order_number,source,response_id,request_str,response_str,date_created) VALUES(@so, @ref, 'OT', '0', @req, @resp, NOW())", new MySqlParameter[] { new MySqlParameter("@so", salordid), new MySqlParameter("@ref", refOrderNumber), new MySqlParameter("@req", parameters), new MySqlParameter("@resp", "ERROR: " + respuestaEnviar.msg) }, CommandType.Text);
                            throw new Exception(respuestaEnviar.msg);
                        }
                        else
                            conexion.EjecutaConsulta("INSERT INTO autofactura_request (sale_order_id,reference_order_number,source,response_id,request_str,response_str,date_created) VALUES(@so, @ref, 'OT', '1', @req, @resp, NOW())", new MySqlParameter[] { new MySqlParameter("@so", salordid), new MySqlParameter("@ref", refOrderNumber), new MySqlParameter("@req", parameters), new MySqlParameter("@resp", "OK: " + respuestaEnviar.msg) }, CommandType.Text);

                    }
                    catch(Exception ex)
                    {
                        // One log file is created per failing row, named by month, day, minute and
                        // second; two failures within the same second share a name and the later
                        // record is appended after the earlier one.
                        StreamWriter sw = File.AppendText(Path.Combine(Properties.Settings.Default.ExportRoot, "errorlog_EnviaAF_" + DateTime.Now.Month.ToString() + "_" + DateTime.Now.Day.ToString() + "-" + DateTime.Now.Minute.ToString() + "-" + DateTime.Now.Second.ToString() + ".txt"));
                        // salordid is still empty here when the failure came before the sale order
                        // id was read.
                        sw.WriteLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " SO: " + salordid + " " + ex.Message);
                        sw.WriteLine("================================================");
                        sw.Close();
                    }
                }
            }
            catch(Exception ex)
            {
                // Orders already handled before this point stay sent and recorded.
                MuestraError(ex.Message);
            }
        }

        // The WPF message box sits in its own method so that EnviaAF runs where WPF is absent (Mono); only an error needs it.
        private static void MuestraError(string mensaje)
        {
            MessageBox.Show(mensaje, "Error", MessageBoxButton.OK, MessageBoxImage.Error);
        }

        /// <summary>
        /// Loads the sheet the same way as ImportaExcel, closes the workbook and hands the exported
        /// table to the caller instead of writing it anywhere.
        /// </summary>
        public DataTable ExcelADatatable(string archivo, byte hoja)
        {

            ExcelEngine excelEngine = new ExcelEngine();
            IApplication application = excelEngine.Excel;
            application.DefaultVersion = ExcelVersion.Excel2016;

            //Load the workbook
            IWorkbook workbook = application.Workbooks.Open(archivo);
            IWorksheet worksheet = workbook.Worksheets[hoja - 1];


            //Getting DataTable from worksheet 
            DataTable rows = worksheet.ExportDataTable(worksheet.UsedRange, ExcelExportDataTableOptions.ColumnNames);
            workbook.Close();
            excelEngine.Dispose();
            return rows;
        }

        /// <summary>
        /// Returns the sheet object itself; the workbook and engine are left open here, so the
        /// sheet stays usable after the call.
        /// </summary>
        public IWorksheet ExcelAHoja(string archivo, byte hoja)
        {

            ExcelEngine excelEngine = new ExcelEngine();
            IApplication application = excelEngine.Excel;
            application.DefaultVersion = ExcelVersion.Excel2016;

            //Load the workbook
            IWorkbook workbook = application.Workbooks.Open(archivo);
            IWorksheet worksheet = workbook.Worksheets[hoja - 1];
            return worksheet;
        }
    }
}
