/*
 * Checks clsConexion against the test database. EjecutaConsulta runs a statement and returns the
 * affected row count, and TraeDataTable fills a DataTable from a query; both accept MySqlParameter
 * values and a CommandType. A failing statement reaches the caller as a MySqlException. Rows are
 * marked by the TEST-CNX prefix in m_configuration and removed first, so the asserted counts do
 * not depend on earlier runs.
 */
using System;
using System.Data;
using MerchantBLLWPF.Modelos;
using MySqlConnector;
using Xunit;

namespace MerchantBLLWPF.Tests
{
    public class ConexionTests
    {
        [Fact]
        public void EjecutaConsultaWritesAndTraeDataTableReadsWithParameters()
        {
            var cn = new clsConexion();
            cn.EjecutaConsulta("DELETE FROM m_configuration WHERE `name` LIKE 'TEST-CNX%'");
            int n = cn.EjecutaConsulta("INSERT INTO m_configuration (`name`, `value`) VALUES (@n1, @v1), (@n2, @v2)", new[]
            {
                new MySqlParameter("@n1", "TEST-CNX-1"), new MySqlParameter("@v1", "uno"),
                new MySqlParameter("@n2", "TEST-CNX-2"), new MySqlParameter("@v2", "dos")
            }, CommandType.Text);
            // A single multi-value INSERT of two rows reports 2.
            Assert.Equal(2, n);

            DataTable dt = cn.TraeDataTable("SELECT `value` FROM m_configuration WHERE `name` = @n", new MySqlParameter("@n", "TEST-CNX-2"));
            Assert.Equal("dos", ((DataRow)Assert.Single(dt.Rows))["value"]);
            // The overload that takes only SQL text sees both inserted rows through the LIKE
            // filter.
            Assert.Equal(2, cn.TraeDataTable("SELECT * FROM m_configuration WHERE `name` LIKE 'TEST-CNX%'").Rows.Count);

            // The same parameter array may be passed to two calls.
            var p = new[] { new MySqlParameter("@n", "TEST-CNX-1") };
            Assert.Equal(1, cn.EjecutaConsulta("UPDATE m_configuration SET `value` = 'uno bis' WHERE `name` = @n", p, CommandType.Text));
            Assert.Equal("uno bis", cn.TraeDataTable("SELECT `value` FROM m_configuration WHERE `name` = @n", p, CommandType.Text).Rows[0][0]);
        }

        [Fact]
        public void ErrorsReachTheCaller()
        {
            var cn = new clsConexion();
            Assert.Throws<MySqlException>(() => cn.TraeDataTable("SELECT * FROM no_such_table"));
            Assert.Throws<MySqlException>(() => cn.EjecutaConsulta("UPDATE no_such_table SET a = 1"));
        }
    }
}
