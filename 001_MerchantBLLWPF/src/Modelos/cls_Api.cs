/*
 * Reads endpoint settings from the m_configuration table for four operations: invoice creation,
 * credit notes, PDF retrieval and customer update. Each method opens its own connection from the
 * stored connection string and runs one query for its operation's URL row and a second for a token
 * row. It returns both values with a type tag as a tuple. All four read the token from the same
 * row, SIIGO_TOKE_FACTURA, so only the URL differs, and only ObtenerApiCredenciales sets the tag,
 * to "Merch". Failures are written to the console and never thrown, so callers get empty strings
 * instead of an error.
 */
using MySqlConnector;
using System;

namespace MerchantBLLWPF.Modelos
{
    public class cls_Api
    {
        /// <summary>
        /// Copied from the DataAccessLayer in the constructor; because it is public and each method
        /// reads it when opening a connection, changing it later redirects every following call.
        /// </summary>
        public string connectionString;

        public cls_Api(clsConexion.DataAccessLayer conexion)
        {
            connectionString = conexion.connectionString;
        }
        /// <summary>
        /// Returns the invoice URL and the shared token tagged "Merch"; on failure the tag is still
        /// "Merch" while url and token stay empty, or only url is set if the failure comes after
        /// the first query.
        /// </summary>
        public (string url, string token, string Tipo) ObtenerApiCredenciales()
        {
            string url = "";
            string token = "";
            string Tipo = "Merch";
            // The using block disposes the connection on every exit, including after the catch has
            // run.
            using (MySqlConnection coneccion = new MySqlConnection(this.connectionString))
            {
                try
                {
                    // Open is inside the try, so a bad connection string or an unreachable server
                    // is logged rather than raised.
                    coneccion.Open();
                    // Comando para obtener la dirección URL
                    string query_url = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_URL_FACTURA'";
                    using (MySqlCommand query_urlsql = new MySqlCommand(query_url, coneccion))
                    {
                        using (MySqlDataReader query_urlreading = query_urlsql.ExecuteReader())
                        {
                            // With no matching row, url keeps its empty default; with several rows
                            // the loop keeps the last one read, e.g. rows "a" then "b" give "b".
                            if (query_urlreading.HasRows)
                            {
                                while (query_urlreading.Read())
                                {
                                    // A NULL column comes back as DBNull, whose ToString is empty,
                                    // so it also yields "".
                                    url = query_urlreading["value"].ToString();
                                }
                            }
                        }
                    }
                    // Comando para obtener el token
                    string query_token = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_TOKE_FACTURA'";
                    using (MySqlCommand query_tokensql = new MySqlCommand(query_token, coneccion))
                    {
                        // The URL reader is already disposed at this point, which matters because
                        // one connection serves only one open reader at a time.
                        using (MySqlDataReader query_tokenreading = query_tokensql.ExecuteReader())
                        {
                            if (query_tokenreading.HasRows)
                            {
                                while (query_tokenreading.Read())
                                {
                                    // The same last-row-wins rule applies to the token.
                                    token = query_tokenreading["value"].ToString();
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Manejo de errores, por ejemplo, imprimir el mensaje de error
                    Console.WriteLine("Error al conectar a la base de datos: " + ex.Message);
                }
            }

            // Reached both on success and after a logged failure, so callers can tell the two
            // apart only by testing for empty values.
            return (url, token, Tipo);
        }

        /// <summary>
        /// Same steps as ObtenerApiCredenciales, but it reads the credit-note URL row and returns
        /// an empty tag.
        /// </summary>
        public (string url, string token, string Tipo) ObtenerApiNotaCredito()
        {
            string url = "";
            string token = "";
            string Tipo = "";
            using (MySqlConnection coneccion = new MySqlConnection(this.connectionString))
            {
                try
                {
                    coneccion.Open();
                    // Comando para obtener la dirección URL
                    string query_url = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_URL_NOTA_CREDITO'";
                    using (MySqlCommand query_urlsql = new MySqlCommand(query_url, coneccion))
                    {
                        using (MySqlDataReader query_urlreading = query_urlsql.ExecuteReader())
                        {
                            if (query_urlreading.HasRows)
                            {
                                while (query_urlreading.Read())
                                {
                                    url = query_urlreading["value"].ToString();
                                }
                            }
                        }
                    }
                    // Comando para obtener el token
                    string query_token = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_TOKE_FACTURA'";
                    using (MySqlCommand query_tokensql = new MySqlCommand(query_token, coneccion))
                    {
                        // As with the URL, a missing token row leaves token empty while url may
                        // already be set, so callers should test both.
                        using (MySqlDataReader query_tokenreading = query_tokensql.ExecuteReader())
                        {
                            if (query_tokenreading.HasRows)
                            {
                                while (query_tokenreading.Read())
                                {
                                    token = query_tokenreading["value"].ToString();
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Manejo de errores, por ejemplo, imprimir el mensaje de error
                    Console.WriteLine("Error al conectar a la base de datos: " + ex.Message);
                }
            }

            return (url, token, Tipo);
        }
        /// <summary>
        /// Same steps with the PDF URL row; the token still comes from the invoice token row shared
        /// by all four methods.
        /// </summary>
        public (string url, string token, string Tipo) ObtenerApiPDF()
        {
            string url = "";
            string token = "";
            string Tipo = "";
            using (MySqlConnection coneccion = new MySqlConnection(this.connectionString))
            {
                try
                {
                    coneccion.Open();
                    // Comando para obtener la dirección URL
                    string query_url = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_URL_PDF'";
                    using (MySqlCommand query_urlsql = new MySqlCommand(query_url, coneccion))
                    {
                        using (MySqlDataReader query_urlreading = query_urlsql.ExecuteReader())
                        {
                            if (query_urlreading.HasRows)
                            {
                                while (query_urlreading.Read())
                                {
                                    url = query_urlreading["value"].ToString();
                                }
                            }
                        }
                    }
                    // Comando para obtener el token
                    string query_token = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_TOKE_FACTURA'";
                    using (MySqlCommand query_tokensql = new MySqlCommand(query_token, coneccion))
                    {
                        using (MySqlDataReader query_tokenreading = query_tokensql.ExecuteReader())
                        {
                            if (query_tokenreading.HasRows)
                            {
                                while (query_tokenreading.Read())
                                {
                                    token = query_tokenreading["value"].ToString();
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Manejo de errores, por ejemplo, imprimir el mensaje de error
                    Console.WriteLine("Error al conectar a la base de datos: " + ex.Message);
                }
            }
            return (url, token, Tipo);
        }
        /// <summary>
        /// Same steps with the customer-update URL row; like the others, it returns ("", "", "")
        /// when the connection cannot be opened.
        /// </summary>
        public (string url, string token, string Tipo) ObtenerApiUpdateCliente()
        {
            string url = "";
            string token = "";
            string Tipo = "";
            using (MySqlConnection coneccion = new MySqlConnection(this.connectionString))
            {
                try
                {
                    coneccion.Open();
                    // Comando para obtener la dirección URL
                    string query_url = "SELECT `value` FROM m_configuration where `name`  = 'API_UPDATE_CLIENTE_SIIGO'";
                    using (MySqlCommand query_urlsql = new MySqlCommand(query_url, coneccion))
                    {
                        using (MySqlDataReader query_urlreading = query_urlsql.ExecuteReader())
                        {
                            if (query_urlreading.HasRows)
                            {
                                while (query_urlreading.Read())
                                {
                                    url = query_urlreading["value"].ToString();
                                }
                            }
                        }
                    }
                    // Comando para obtener el token
                    string query_token = "SELECT `value` FROM m_configuration where `name`  = 'SIIGO_TOKE_FACTURA'";
                    using (MySqlCommand query_tokensql = new MySqlCommand(query_token, coneccion))
                    {
                        using (MySqlDataReader query_tokenreading = query_tokensql.ExecuteReader())
                        {
                            if (query_tokenreading.HasRows)
                            {
                                while (query_tokenreading.Read())
                                {
                                    token = query_tokenreading["value"].ToString();
                                }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Manejo de errores, por ejemplo, imprimir el mensaje de error
                    Console.WriteLine("Error al conectar a la base de datos: " + ex.Message);
                }
            }
            return (url, token, Tipo);
        }
    }
}
