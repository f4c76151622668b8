using System;
using System.Configuration;
using System.Data;
using MySqlConnector;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Plain database access for the library: each call opens its own connection to
    /// connectionStrings["db_conn"] (as clsConexionTransaccion reads it), runs one statement and
    /// closes it. Errors are not caught here; they reach the caller.
    /// </summary>
    public class clsConexion
    {
        private readonly string conexion;

        public clsConexion()
        {
            this.conexion = new DataAccessLayer().connectionString;
        }

        /// <summary>
        /// Carries the library's connection string to classes that open their own connections
        /// (cls_Api).
        /// </summary>
        public class DataAccessLayer
        {
            public string connectionString;

            public DataAccessLayer()
            {
                ConnectionStringSettings cs = ConfigurationManager.ConnectionStrings["db_conn"];
                if (cs == null)
                    throw new ConfigurationErrorsException("The connection string 'db_conn' is missing from the configuration file.");
                this.connectionString = cs.ConnectionString;
            }
        }

        private MySqlCommand Comando(MySqlConnection cn, string consulta, MySqlParameter[] parametros, CommandType tipo)
        {
            MySqlCommand cmd = new MySqlCommand(consulta, cn);
            cmd.CommandType = tipo;
            cmd.CommandTimeout = 0;
            if (parametros != null)
            {
                foreach (MySqlParameter p in parametros)
                {
                    // A parameter object can only belong to one command; callers sometimes build
                    // the array once and pass it twice.
                    cmd.Parameters.Add(p.Clone());
                }
            }
            return cmd;
        }

        public DataTable TraeDataTable(string consulta, MySqlParameter[] parametros, CommandType tipo)
        {
            DataTable dataTable = new DataTable();
            using (MySqlConnection cn = new MySqlConnection(this.conexion))
            {
                cn.Open();
                using (MySqlCommand cmd = Comando(cn, consulta, parametros, tipo))
                using (MySqlDataReader reader = cmd.ExecuteReader())
                {
                    dataTable.Load(reader);
                }
            }
            return dataTable;
        }

        public DataTable TraeDataTable(string consulta, params MySqlParameter[] parametros)
        {
            return TraeDataTable(consulta, parametros, CommandType.Text);
        }

        /// <summary>Returns the number of rows the statement changed.</summary>
        public int EjecutaConsulta(string consulta, MySqlParameter[] parametros, CommandType tipo)
        {
            using (MySqlConnection cn = new MySqlConnection(this.conexion))
            {
                cn.Open();
                using (MySqlCommand cmd = Comando(cn, consulta, parametros, tipo))
                {
                    return cmd.ExecuteNonQuery();
                }
            }
        }

        public int EjecutaConsulta(string consulta, params MySqlParameter[] parametros)
        {
            return EjecutaConsulta(consulta, parametros, CommandType.Text);
        }
    }
}
