using System;
using System.Data;
using System.IO;
using System.Text;
using MySqlConnector;
using ExcelDataReader;

namespace MerchantUltimateCOL.Utils
{
    public class ExcelImporter
    {
        private readonly string _connectionString;

        public ExcelImporter(string connectionString)
        {
            _connectionString = connectionString;
            // ExcelDataReader needs the code-page encodings registered before it can read older
            // .xls files on this runtime.
            Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        }

        /// <summary>
        /// Importa un Excel a MySQL usando LOAD DATA LOCAL INFILE.
        /// </summary>
        /// <typeparam name="T">Tu entidad mapeada.</typeparam>
        /// <param name="excelPath">Ruta al .xlsx.</param>
        /// <param name="skipRows">Cabeceras a saltar.</param>
        /// <param name="tableName">Tabla destino.</param>
        /// <param name="mapEntity">Función que lee una fila IExcelDataReader y devuelve T.</param>
        /// <param name="serializeLine">Función que convierte T a una línea TSV (campos separados por tab).</param>
        public void ImportToMySql<T>(
            string excelPath,
            int skipRows,
            string tableName,
            Func<IExcelDataReader, T> mapEntity,
            Func<T, string> serializeLine)
        {
            // Genera un CSV temporal
            string tempCsv = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".csv");

            // The reader and writer must be disposed before loading, so the temporary file is
            // flushed and closed when the bulk loader opens it.
            using (var stream = File.Open(excelPath, FileMode.Open, FileAccess.Read))
            using (var reader = ExcelReaderFactory.CreateReader(stream))
            using (var csv = new StreamWriter(tempCsv, false, new UTF8Encoding(false)) { NewLine = "\n" }) // no byte order mark: LOAD DATA would take it into the first field; "\n" ends each line as LineTerminator does on every system
            {
                // Saltar filas de encabezado
                for (int i = 0; i < skipRows; i++)
                    reader.Read();

                while (reader.Read())
                {
                    // Reading stops at the first row whose first cell is empty, so any rows below
                    // such a gap are never imported.
                    if (reader.FieldCount == 0 || reader.GetValue(0) == null)
                        break;
                    var entity = mapEntity(reader);
                    // Each line must hold tab-separated values in the target table's column order;
                    // a tab or newline inside a value would split the row.
                    var line = serializeLine(entity);
                    csv.WriteLine(line);
                }
            }

            // Carga usando el driver directamente
            using (var cn = new MySqlConnection(_connectionString))
            {
                cn.Open();
                // Local = true sends the file from this machine, so MySqlConnector needs
                // AllowLoadLocalInfile in the connection string and the server must accept local
                // infile.
                var loader = new MySqlBulkLoader(cn)
                {
                    TableName = tableName,
                    FieldTerminator = "\t",
                    LineTerminator = "\n",
                    FileName = tempCsv,
                    NumberOfLinesToSkip = 0,
                    Local = true
                };
                loader.Load();
            }

            // Reached only when every step succeeds; after an exception the temporary file stays
            // in the temp folder.
            File.Delete(tempCsv);
        }
    }
}
