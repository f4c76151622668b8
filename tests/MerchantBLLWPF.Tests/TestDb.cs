using System;
using System.Configuration;
using System.Data;
using System.IO;
using MerchantBLLWPF.Properties;
using MySqlConnector;

namespace MerchantBLLWPF.Tests
{
    /// <summary>Direct access to the test database (the one db_conn names) for setting up rows and reading results.</summary>
    public static class TestDb
    {
        public static string ConnectionString => ConfigurationManager.ConnectionStrings["db_conn"].ConnectionString;

        public static int Exec(string sql, params object[] args)
        {
            using (var cn = new MySqlConnection(ConnectionString))
            {
                cn.Open();
                using (var cmd = new MySqlCommand(sql, cn))
                {
                    for (int i = 0; i < args.Length; i++) cmd.Parameters.AddWithValue("@p" + i, args[i]);
                    return cmd.ExecuteNonQuery();
                }
            }
        }

        public static object Scalar(string sql, params object[] args)
        {
            using (var cn = new MySqlConnection(ConnectionString))
            {
                cn.Open();
                using (var cmd = new MySqlCommand(sql, cn))
                {
                    for (int i = 0; i < args.Length; i++) cmd.Parameters.AddWithValue("@p" + i, args[i]);
                    return cmd.ExecuteScalar();
                }
            }
        }

        /// <summary>An address on the stand-in server (the host and port the settings point at).</summary>
        public static string Stub(string path)
        {
            var u = new Uri(ConfigurationManager.AppSettings["MercadoLibreApiUrl"]);
            return u.GetLeftPart(UriPartial.Authority) + "/" + path;
        }

        public static void Config(string name, string value)
        {
            Exec("REPLACE INTO m_configuration (`name`, `value`, date_upd) VALUES (@p0, @p1, NOW())", name, value);
        }

        /// <summary>The folder labels are written to (ExportRoot\guias), made empty.</summary>
        public static string Guias()
        {
            var dir = Path.Combine(Settings.Default.ExportRoot, "guias");
            Directory.CreateDirectory(dir);
            return dir;
        }
    }
}
