/*
 * Runs several SQL statements inside one MySQL transaction over a single shared connection and
 * command. Inicia must be called first: it opens the connection, begins the transaction and
 * creates the command that EjecutaConsulta and TraeDataTable both reuse. Either Termina (commit)
 * or Cancela (rollback) ends the unit and closes the connection. When a query fails, its text and
 * the exception details are appended to a log file under ExportRoot, and the exception is rethrown
 * to the caller.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.IO;
using MySqlConnector;

namespace MerchantBLLWPF.Modelos
{
    public class clsConexionTransaccion
    {
        /// <summary>
        /// Read in the constructor from the db_conn entry in the application configuration; if that
        /// entry is absent, the indexer returns null and the constructor throws.
        /// </summary>
        private string conexion;

        private MySqlConnection cn;

        private MySqlTransaction tra;

        /// <summary>
        /// Created once in Inicia and bound to the open transaction, so every statement run through
        /// this object joins that same transaction.
        /// </summary>
        private MySqlCommand cmd;

        public clsConexionTransaccion()
        {
            this.conexion = ConfigurationManager.ConnectionStrings["db_conn"].ConnectionString;
        }

        /// <summary>
        /// Runs a non-query on the shared command and returns the number of affected rows. Call it
        /// only after Inicia, because cmd is null until then.
        /// </summary>
        public int EjecutaConsulta(string consulta, MySqlParameter[] parametros, CommandType tipo)
        {
            int num = 0;
            try
            {
                this.cmd.CommandText = consulta;
                // The command is reused between calls, so the previous call's parameters must be
                // cleared before the new ones are added.
                this.cmd.Parameters.Clear();
                this.cmd.CommandType = tipo;
                this.cmd.Parameters.AddRange(parametros);
                num = this.cmd.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                // The file name holds month, day, minute and second with no padding and no hour,
                // so month 3, day 7, minute 5, second 9 gives
                // errorlog_InsertUpdateData_3_7-5-9.txt. A later failure that produces the same
                // name appends to that file.
                StreamWriter streamWriter = File.AppendText(Path.Combine(Properties.Settings.Default.ExportRoot, "errorlog_InsertUpdateData_" + DateTime.Now.Month.ToString() + "_" + DateTime.Now.Day.ToString() + "-" + DateTime.Now.Minute.ToString() + "-" + DateTime.Now.Second.ToString() + ".txt"));
                streamWriter.WriteLine("Title: " + ex.Source);
                streamWriter.WriteLine("Message: " + ex.Message);
                streamWriter.WriteLine("StackTrace: " + ex.StackTrace);
                streamWriter.WriteLine("Date/Time: " + DateTime.Now.ToString());
                streamWriter.WriteLine("Query: " + consulta);
                streamWriter.WriteLine("================================================");
                streamWriter.Close();
                // Rethrowing leaves the transaction open, so the caller can decide to call
                // Cancela.
                throw;
            }
            return num;
        }

        /// <summary>
        /// Same shared-command pattern as EjecutaConsulta, but returns the full result set as a
        /// DataTable, which is empty when the query matches no rows.
        /// </summary>
        public DataTable TraeDataTable(string consulta, MySqlParameter[] parametros, CommandType tipo)
        {
            DataTable dataTable = new DataTable();
            try
            {
                this.cmd.CommandText = consulta;
                this.cmd.Parameters.Clear();
                this.cmd.CommandType = tipo;
                this.cmd.Parameters.AddRange(parametros);
                MySqlDataReader mySqlDataReader = this.cmd.ExecuteReader();
                // Load consumes the whole reader. The reader is then closed so the shared
                // connection can run the next command.
                dataTable.Load(mySqlDataReader);
                mySqlDataReader.Close();
            }
            catch (Exception ex)
            {
                StreamWriter streamWriter = File.AppendText(Path.Combine(Properties.Settings.Default.ExportRoot, "errorlog_GetDataTable_" + DateTime.Now.Month.ToString() + "_" + DateTime.Now.Day.ToString() + "-" + DateTime.Now.Minute.ToString() + "-" + DateTime.Now.Second.ToString() + ".txt"));
                streamWriter.WriteLine("Title: " + ex.Source);
                streamWriter.WriteLine("Message: " + ex.Message);
                streamWriter.WriteLine("StackTrace: " + ex.StackTrace);
                streamWriter.WriteLine("Date/Time: " + DateTime.Now.ToString());
                streamWriter.WriteLine("Query: " + consulta);
                streamWriter.WriteLine("================================================");
                streamWriter.Close();
                throw;
            }
            return dataTable;
        }

        public void Inicia()
        {
            this.cn = new MySqlConnection(this.conexion);
            this.cn.Open();
            // Every later command runs inside this transaction until Termina or Cancela ends it.
            this.tra = this.cn.BeginTransaction();
            this.cmd = new MySqlCommand(string.Empty, this.cn, this.tra);
            // In MySqlConnector a CommandTimeout of 0 means no time limit, so a long statement
            // waits indefinitely.
            this.cmd.CommandTimeout = 0;
        }

        /// <summary>
        /// Commits all statements run since Inicia. If Commit throws, Close is not reached.
        /// </summary>
        public void Termina()
        {
            this.tra.Commit();
            this.cn.Close();
        }

        /// <summary>
        /// Rolls back and closes, ignoring errors from each step. Close therefore still runs when
        /// the rollback fails, and Cancela can be called after a failed Inicia or Termina.
        /// </summary>
        public void Cancela()
        {
            try
            {
                this.tra.Rollback();
            }
            catch
            {
            }
            try
            {
                this.cn.Close();
            }
            catch
            {
            }
        }
    }
}
