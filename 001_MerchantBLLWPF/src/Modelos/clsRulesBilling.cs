/*
 * Sorts invoice concept strings into client or channel groups and copies staged invoice rows into
 * the invoice tables. ClienteFinal and Merma return short codes, while ReglasClienteFinal and
 * ReglasMerma turn similar concept patterns into numeric channel ids. In all four, the checks run
 * in a fixed order and the last match wins. The batch methods run a caller-supplied SELECT, insert
 * one target row per source row, then set verified = 1 on that source row. Only
 * ReglaDetailGeneral_Trans routes a batch through one clsConexionTransaccion; the other batch
 * methods write row by row and stop at the first exception, returning false.
 */
using System;
using System.Data;
using System.Linq;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace MerchantBLLWPF.Modelos
{
    public class clsRulesBilling
    {
        /// <summary>
        /// Returns a client code by testing patterns in sequence and keeping the last one that
        /// matches, or "N.I." when none does. For example "702-1234567" matches the "702-" prefix
        /// and yields "AMZ". "1234567890_1234567" has a 10-character numeric first segment and a
        /// 7-character numeric second one, so it yields "ML". Contains and the Substring
        /// comparisons are case-sensitive, so "ekt" does not match the "EKT" rule.
        /// </summary>
        public static string ClienteFinal(string Conepto)
        {
            string Cliente = "N.I.";

            // Substring below throws ArgumentOutOfRangeException when the concept is shorter than 4
            // characters, so short or empty concepts never reach the return.
            if (Conepto.Contains("-69-2738")) Cliente = "CS";
            if (Conepto.Contains("-A-1") || Conepto.Contains("-A-2")) Cliente = "LV";
            if (Conepto.Contains("EKT")) Cliente = "EKT";
            // Both prefix tests read the first four characters, so "701-..." and "702-..." both
            // yield "AMZ".
            if (Conepto.Substring(0, 4) == "702-" || Conepto.Substring(0, 4) == "701-") Cliente = "AMZ";
            // This compares characters two to four, so a concept such as "XJM-5" yields "JM",
            // while one that starts with "JM-" does not.
            if (Conepto.Substring(1, 3) == "JM-") Cliente = "JM";

            // Segments are split on '_' only. The checks below read ConceptoArray[1] without
            // checking the segment count, so a concept whose first segment passes a
            // length-and-number test but has no '_' (ten digits alone, say) throws
            // IndexOutOfRangeException.
            string[] ConceptoArray = Conepto.Split('_');
            int isInt = 0;
            // RSVM needs at least three segments: a 4-character integer, then a 7- or 8-character
            // integer, as in "1234_1234567_X". Int32 is wide enough here because eight digits stay
            // below 2,147,483,647.
            if (ConceptoArray.Length >= 3)
            {
                if (ConceptoArray[0].Length == 4 && Int32.TryParse(ConceptoArray[0], out isInt))
                    if ((ConceptoArray[1].Length == 7 || ConceptoArray[1].Length == 8) && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "RSVM";
            }

            // A 10-character segment is parsed as Int64 because ten digits can exceed Int32's
            // range; the 12-character WM rule below does the same.
            if (ConceptoArray[0].Length == 10 && Int64.TryParse(ConceptoArray[0], out _))
                if (ConceptoArray[1].Length == 7 && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "ML";

            if (ConceptoArray[0].Length == 12 && Int64.TryParse(ConceptoArray[0], out _))
                if (ConceptoArray[1].Length == 7 && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "WM";

            // MZ needs a first segment of exactly nine ASCII letters followed by a 7-character
            // integer, e.g. "ABCDEFGHI_1234567".
            if (ConceptoArray[0].Length == 9 && Regex.IsMatch(ConceptoArray[0], @"^[a-zA-Z]+$"))
                if (ConceptoArray[1].Length == 7 && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "MZ";

            // CP needs the second segment to be exactly "A", as in "12345678_A". An 8-character
            // integer with no '_' at all throws on the segment lookup.
            if (ConceptoArray[0].Length == 8 && Int32.TryParse(ConceptoArray[0], out isInt))
                if (ConceptoArray[1].Length == 1 && ConceptoArray[1] == "A") Cliente = "CP";
            
            return Cliente;
        }
        /// <summary>
        /// Applies the same rules, in the same order and with the same codes, as ClienteFinal,
        /// including the exceptions on short concepts and missing segments. The two therefore
        /// return equal results for any input, and a rule changed in one is not changed in the
        /// other.
        /// </summary>
        public static string Merma(string Conepto)
        {
            string Cliente = "N.I.";

            if (Conepto.Contains("-69-2738")) Cliente = "CS";
            if (Conepto.Contains("-A-1") || Conepto.Contains("-A-2")) Cliente = "LV";
            if (Conepto.Contains("EKT")) Cliente = "EKT";
            if (Conepto.Substring(0, 4) == "702-" || Conepto.Substring(0, 4) == "701-") Cliente = "AMZ";
            if (Conepto.Substring(1, 3) == "JM-") Cliente = "JM";

            string[] ConceptoArray = Conepto.Split('_');
            int isInt = 0;
            if (ConceptoArray.Length >= 3)
            {
                if (ConceptoArray[0].Length == 4 && Int32.TryParse(ConceptoArray[0], out isInt))
                    if ((ConceptoArray[1].Length == 7 || ConceptoArray[1].Length == 8) && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "RSVM";
            }

            if (ConceptoArray[0].Length == 10 && Int64.TryParse(ConceptoArray[0], out _))
                if (ConceptoArray[1].Length == 7 && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "ML";

            if (ConceptoArray[0].Length == 12 && Int64.TryParse(ConceptoArray[0], out _))
                if (ConceptoArray[1].Length == 7 && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "WM";

            if (ConceptoArray[0].Length == 9 && Regex.IsMatch(ConceptoArray[0], @"^[a-zA-Z]+$"))
                if (ConceptoArray[1].Length == 7 && Int32.TryParse(ConceptoArray[1], out isInt)) Cliente = "MZ";

            if (ConceptoArray[0].Length == 8 && Int32.TryParse(ConceptoArray[0], out isInt))
                if (ConceptoArray[1].Length == 1 && ConceptoArray[1] == "A") Cliente = "CP";

            return Cliente;
        }
        /// <summary>
        /// Copies every row of the query result into invoice_header under the one channel id passed
        /// in, then marks the source m_invoice_header row verified. The query runs without
        /// parameters and must return date_stamped, sat_status, document_type_id, serie, invoice,
        /// uuid, uuid_relationship, rfc_client, subtotal, discount, tax_16, total, concept and
        /// m_invoice_header_id. Errors from the SELECT itself are not caught here and reach the
        /// caller.
        /// </summary>
        public static Boolean ReglasPlataforma(string query, string Idplataforma)
        {
            // One connection object serves the SELECT and every write for this call.
            clsConexion cn = new clsConexion();

            DataTable dt = cn.TraeDataTable(query, new MySqlParameter[0], CommandType.Text);

            foreach (DataRow dr in dt.Rows)
            {
                try
                {
                    // date_stamped must come back as a MySqlDateTime. Any other value, such as
                    // DBNull, fails the cast and ends the batch. An invalid value such as a zero
                    // date falls back to the current local time, which is then used for both
                    // date_sale and date_stamped.
                    DateTime DateInvoice = (((MySqlDateTime)dr["date_stamped"]).IsValidDateTime ? ((MySqlDateTime)dr["date_stamped"]).GetDateTime() : DateTime.Now);

                    // Amounts and identifiers are passed as text through ToString. The invoice
                    // column is bound through @folio. The creation and modification dates are
                    // today formatted as yyyy-MM-dd with no time part, and both user columns get
                    // the fixed value "166".
                    cn.EjecutaConsulta("INSERT INTO `invoice_header` (`date_sale`, `chanel_serie_id`, `sat_status`, `document_type_id`, `date_stamped`, `serie`, `invoice`, `uuid`, `uuid_relationship`, `rfc_client`, `subtotal`, `discount`, `tax_16`, `total`, `concept`, `date_created`, `user_id`, `date_modification`, `user_id_modification`) " +
                    "VALUES (@date_sale, @chanel_serie_id, @sat_status, @document_type_id, @date_stamped, @serie, @folio, @uuid, @uuid_relationship, @rfc_client, @subtotal, @discount, @tax_16, @total, @concept, @date_created, @user_id, @date_modification, @user_id_modification)",
                    new MySqlParameter[] {
                        new MySqlParameter("@date_sale", DateInvoice),
                        new MySqlParameter("@chanel_serie_id", Idplataforma),
                        new MySqlParameter("@sat_status", dr["sat_status"].ToString()),
                        new MySqlParameter("@document_type_id", dr["document_type_id"].ToString()),
                        new MySqlParameter("@date_stamped", DateInvoice),
                        new MySqlParameter("@serie", dr["serie"].ToString()),
                        new MySqlParameter("@folio", dr["invoice"].ToString()),
                        new MySqlParameter("@uuid", dr["uuid"].ToString()),
                        new MySqlParameter("@uuid_relationship", dr["uuid_relationship"].ToString()),
                        new MySqlParameter("@rfc_client", dr["rfc_client"].ToString()),
                        new MySqlParameter("@subtotal", dr["subtotal"].ToString()),
                        new MySqlParameter("@discount", dr["discount"].ToString()),
                        new MySqlParameter("@tax_16", dr["tax_16"].ToString()),
                        new MySqlParameter("@total", dr["total"].ToString()),
                        new MySqlParameter("@concept", dr["concept"].ToString()),
                        new MySqlParameter("@date_created", DateTime.Now.ToString("yyyy-MM-dd")),
                        new MySqlParameter("@user_id", "166"),
                        new MySqlParameter("@date_modification", DateTime.Now.ToString("yyyy-MM-dd")),
                        new MySqlParameter("@user_id_modification", "166")
                    }, CommandType.Text);

                    // Runs only after the INSERT succeeded, so a source row is marked verified
                    // only once its copy exists. If this UPDATE fails, the copy stays while the
                    // source row remains unverified.
                    cn.EjecutaConsulta("UPDATE m_invoice_header SET verified = 1 WHERE m_invoice_header_id = @m_invoice_header_id", new MySqlParameter[] { new MySqlParameter("@m_invoice_header_id", dr["m_invoice_header_id"].ToString()) }, CommandType.Text);
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex);
                    // Stops at the first failing row. Rows handled before it stay inserted and
                    // verified, and later rows are not processed.
                    return false;
                }

            }
            return true;
        }
        /// <summary>
        /// Works like ReglasPlataforma, but derives each row's channel id from its concept. The
        /// checks run in sequence and the last match wins. In check order the ids are 4 (702-/701-
        /// prefix), 13, 31, 19 ("ekt"), 25 ("JM-" prefix), 42 (4+7/8 digits, three segments), 36
        /// (10+7), 46 (12+7), 39 (nine letters+7) and 9 (8 digits, then "A" after '-'). A row
        /// matching none keeps id 0 and is neither inserted nor marked verified.
        /// </summary>
        public static Boolean ReglasClienteFinal(string query)
        {
            clsConexion cn = new clsConexion();
            DataTable dt = cn.TraeDataTable(query, new MySqlParameter[0], CommandType.Text);

            int IdPlataforma = 0;
            long x = 0;

            foreach (DataRow dr in dt.Rows)
            {
                try
                {
                    DateTime DateInvoice = (((MySqlDateTime)dr["date_stamped"]).IsValidDateTime ? ((MySqlDateTime)dr["date_stamped"]).GetDateTime() : DateTime.Now);
                    // Reset for each row; without it, a row with no match would inherit the
                    // previous row's id and be inserted under it.
                    IdPlataforma = 0;

                    // Substring(0, 4) throws for a concept shorter than four characters. The catch
                    // then ends the whole batch, not just that row.
                    if (dr["concept"].ToString().Substring(0, 4) == "702-" || dr["concept"].ToString().Substring(0, 4) == "701-") IdPlataforma = 4;

                    if (dr["concept"].ToString().Contains("-69-2738")) IdPlataforma = 13;

                    if (dr["concept"].ToString().Contains("-A-1") || dr["concept"].ToString().Contains("-A-2")) IdPlataforma = 31;

                    // Lower-case "ekt", unlike ClienteFinal's "EKT"; Contains is case-sensitive,
                    // so an upper-case "EKT" gets no id from this check.
                    if (dr["concept"].ToString().Contains("ekt")) IdPlataforma = 19;

                    // Here "JM-" must be the first three characters, so "JM-123" gives 25.
                    if (dr["concept"].ToString().Substring(0, 3) == "JM-") IdPlataforma = 25;

                    string[] ConceptoArray = dr["concept"].ToString().Split('_');

                    // Every numeric segment is parsed as Int64 here. The shapes match
                    // ClienteFinal's, and a qualifying first segment with no '_' still throws on
                    // ConceptoArray[1].
                    if (ConceptoArray.Length >= 3)
                    {
                        if (ConceptoArray[0].Length == 4 && Int64.TryParse(ConceptoArray[0], out x))
                            if ((ConceptoArray[1].Length == 7 || ConceptoArray[1].Length == 8) && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 42;
                    }

                    if (ConceptoArray[0].Length == 10 && Int64.TryParse(ConceptoArray[0], out x))
                        if (ConceptoArray[1].Length == 7 && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 36;

                    if (ConceptoArray[0].Length == 12 && Int64.TryParse(ConceptoArray[0], out x))
                        if (ConceptoArray[1].Length == 7 && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 46;

                    if (ConceptoArray[0].Length == 9 && Regex.IsMatch(ConceptoArray[0], @"^[a-zA-Z]+$"))
                        if (ConceptoArray[1].Length == 7 && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 39;

                    // The last check splits again, this time on '-': an 8-character integer first
                    // segment and a second segment starting with "A" give 9. For example
                    // "12345678-A1" splits into ["12345678", "A1"] and gives 9. "12345678" or
                    // "12345678-" throws because the second segment is missing or empty.
                    ConceptoArray = dr["concept"].ToString().Split('-');
                    if (ConceptoArray[0].Length == 8 && Int64.TryParse(ConceptoArray[0], out x))
                        if (ConceptoArray[1].Substring(0, 1) == "A") IdPlataforma = 9;

                    // Only rows with a recognized concept are copied; the rest are skipped with
                    // verified left unchanged.
                    if (IdPlataforma > 0)
                    {

                        // Uses the same column mapping as ReglasPlataforma, with the derived id as
                        // chanel_serie_id.
                        cn.EjecutaConsulta("INSERT INTO `invoice_header` (`date_sale`, `chanel_serie_id`, `sat_status`, `document_type_id`, `date_stamped`, `serie`, `invoice`, `uuid`, `uuid_relationship`, `rfc_client`, `subtotal`, `discount`, `tax_16`, `total`, `concept`, `date_created`, `user_id`, `date_modification`, `user_id_modification`) " +
                        "VALUES (@date_sale, @chanel_serie_id, @sat_status, @document_type_id, @date_stamped, @serie, @folio, @uuid, @uuid_relationship, @rfc_client, @subtotal, @discount, @tax_16, @total, @concept, @date_created, @user_id, @date_modification, @user_id_modification)",
                        new MySqlParameter[] {
                        new MySqlParameter("@date_sale", DateInvoice),
                        new MySqlParameter("@chanel_serie_id", IdPlataforma),
                        new MySqlParameter("@sat_status", dr["sat_status"].ToString()),
                        new MySqlParameter("@document_type_id", dr["document_type_id"].ToString()),
                        new MySqlParameter("@date_stamped", DateInvoice),
                        new MySqlParameter("@serie", dr["serie"].ToString()),
                        new MySqlParameter("@folio", dr["invoice"].ToString()),
                        new MySqlParameter("@uuid", dr["uuid"].ToString()),
                        new MySqlParameter("@uuid_relationship", dr["uuid_relationship"].ToString()),
                        new MySqlParameter("@rfc_client", dr["rfc_client"].ToString()),
                        new MySqlParameter("@subtotal", dr["subtotal"].ToString()),
                        new MySqlParameter("@discount", dr["discount"].ToString()),
                        new MySqlParameter("@tax_16", dr["tax_16"].ToString()),
                        new MySqlParameter("@total", dr["total"].ToString()),
                        new MySqlParameter("@concept", dr["concept"].ToString()),
                        new MySqlParameter("@date_created", DateTime.Now.ToString("yyyy-MM-dd")),
                        new MySqlParameter("@user_id", "166"),
                        new MySqlParameter("@date_modification", DateTime.Now.ToString("yyyy-MM-dd")),
                        new MySqlParameter("@user_id_modification", "166")
                        }, CommandType.Text);

                        cn.EjecutaConsulta("UPDATE m_invoice_header SET verified = 1 WHERE m_invoice_header_id = @m_invoice_header_id", new MySqlParameter[] { new MySqlParameter("@m_invoice_header_id", dr["m_invoice_header_id"].ToString()) }, CommandType.Text);
                    }
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex);
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Identical to ReglasClienteFinal in flow and pattern checks, but every channel id is one
        /// higher. It uses 5, 14, 32, 20, 26, 43, 37, 47, 40 and 10 in place of 4, 13, 31, 19, 25,
        /// 42, 36, 46, 39 and 9. A pattern changed in one of the two methods is not changed in the
        /// other.
        /// </summary>
        public static Boolean ReglasMerma(string query)
        {
            clsConexion cn = new clsConexion();
            DataTable dt = cn.TraeDataTable(query, new MySqlParameter[0], CommandType.Text);

            int IdPlataforma = 0;
            long x = 0;

            foreach (DataRow dr in dt.Rows)
            {
                try
                {
                    DateTime DateInvoice = (((MySqlDateTime)dr["date_stamped"]).IsValidDateTime ? ((MySqlDateTime)dr["date_stamped"]).GetDateTime() : DateTime.Now);
                    // Reset for each row so that an unmatched row is skipped rather than inserted
                    // under the previous row's id.
                    IdPlataforma = 0;

                    // A concept shorter than four characters throws here and ends the batch.
                    if (dr["concept"].ToString().Substring(0, 4) == "702-" || dr["concept"].ToString().Substring(0, 4) == "701-") IdPlataforma = 5;

                    if (dr["concept"].ToString().Contains("-69-2738")) IdPlataforma = 14;

                    if (dr["concept"].ToString().Contains("-A-1") || dr["concept"].ToString().Contains("-A-2")) IdPlataforma = 32;

                    if (dr["concept"].ToString().Contains("ekt")) IdPlataforma = 20;

                    if (dr["concept"].ToString().Substring(0, 3) == "JM-") IdPlataforma = 26;

                    string[] ConceptoArray = dr["concept"].ToString().Split('_');

                    if (ConceptoArray.Length >= 3)
                    {
                        if (ConceptoArray[0].Length == 4 && Int64.TryParse(ConceptoArray[0], out x))
                            if ((ConceptoArray[1].Length == 7 || ConceptoArray[1].Length == 8) && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 43;
                    }

                    if (ConceptoArray[0].Length == 10 && Int64.TryParse(ConceptoArray[0], out x))
                        if (ConceptoArray[1].Length == 7 && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 37;

                    if (ConceptoArray[0].Length == 12 && Int64.TryParse(ConceptoArray[0], out x))
                        if (ConceptoArray[1].Length == 7 && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 47;

                    if (ConceptoArray[0].Length == 9 && Regex.IsMatch(ConceptoArray[0], @"^[a-zA-Z]+$"))
                        if (ConceptoArray[1].Length == 7 && Int64.TryParse(ConceptoArray[1], out x)) IdPlataforma = 40;

                    // Split on '-' as in ReglasClienteFinal, so "12345678-A1" gives 10 here.
                    ConceptoArray = dr["concept"].ToString().Split('-');
                    if (ConceptoArray[0].Length == 8 && Int64.TryParse(ConceptoArray[0], out x))
                        if (ConceptoArray[1].Substring(0, 1) == "A") IdPlataforma = 10;

                    // Rows that are still at 0 are left unverified and are not copied.
                    if (IdPlataforma > 0)
                    {

                        cn.EjecutaConsulta("INSERT INTO `invoice_header` (`date_sale`, `chanel_serie_id`, `sat_status`, `document_type_id`, `date_stamped`, `serie`, `invoice`, `uuid`, `uuid_relationship`, `rfc_client`, `subtotal`, `discount`, `tax_16`, `total`, `concept`, `date_created`, `user_id`, `date_modification`, `user_id_modification`) " +
                        "VALUES (@date_sale, @chanel_serie_id, @sat_status, @document_type_id, @date_stamped, @serie, @folio, @uuid, @uuid_relationship, @rfc_client, @subtotal, @discount, @tax_16, @total, @concept, @date_created, @user_id, @date_modification, @user_id_modification)",
                        new MySqlParameter[] {
                        new MySqlParameter("@date_sale", DateInvoice),
                        new MySqlParameter("@chanel_serie_id", IdPlataforma),
                        new MySqlParameter("@sat_status", dr["sat_status"].ToString()),
                        new MySqlParameter("@document_type_id", dr["document_type_id"].ToString()),
                        new MySqlParameter("@date_stamped", DateInvoice),
                        new MySqlParameter("@serie", dr["serie"].ToString()),
                        new MySqlParameter("@folio", dr["invoice"].ToString()),
                        new MySqlParameter("@uuid", dr["uuid"].ToString()),
                        new MySqlParameter("@uuid_relationship", dr["uuid_relationship"].ToString()),
                        new MySqlParameter("@rfc_client", dr["rfc_client"].ToString()),
                        new MySqlParameter("@subtotal", dr["subtotal"].ToString()),
                        new MySqlParameter("@discount", dr["discount"].ToString()),
                        new MySqlParameter("@tax_16", dr["tax_16"].ToString()),
                        new MySqlParameter("@total", dr["total"].ToString()),
                        new MySqlParameter("@concept", dr["concept"].ToString()),
                        new MySqlParameter("@date_created", DateTime.Now.ToString("yyyy-MM-dd")),
                        new MySqlParameter("@user_id", "166"),
                        new MySqlParameter("@date_modification", DateTime.Now.ToString("yyyy-MM-dd")),
                        new MySqlParameter("@user_id_modification", "166")
                        }, CommandType.Text);

                        cn.EjecutaConsulta("UPDATE m_invoice_header SET verified = 1 WHERE m_invoice_header_id = @m_invoice_header_id", new MySqlParameter[] { new MySqlParameter("@m_invoice_header_id", dr["m_invoice_header_id"].ToString()) }, CommandType.Text);
                    }
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex);
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Copies each query row into invoice_detail and marks the source m_invoice_detail row
        /// verified, with the same stop-at-first-error behaviour as the header methods. The query
        /// must return date_document, invoice_id, sale_order_id, ES_ENVIO, reference_order_number,
        /// code_supplier_service, numberid, description, unit, quantity, price_unitary, amount,
        /// discount, Subtotal, total_price_tax_inc and m_invoice_detail_id. A missing column makes
        /// the row lookup throw ArgumentException.
        /// </summary>
        public static Boolean ReglaDetailGeneral(string query)
        {
            clsConexion cn = new clsConexion();
            DataTable dt = cn.TraeDataTable(query, new MySqlParameter[0], CommandType.Text);
            foreach (DataRow dr in dt.Rows)
            {
                try
                {
                    // A zero or otherwise invalid document date falls back to the current local
                    // time; a non-MySqlDateTime value fails the cast.
                    DateTime FechaComprobante = (((MySqlDateTime)dr["date_document"]).IsValidDateTime ? ((MySqlDateTime)dr["date_document"]).GetDateTime() : DateTime.Now);

                    cn.EjecutaConsulta("INSERT INTO `invoice_detail` (`invoice_id`, `date_sale`, `sale_order_id`, `is_sending`, `reference_order_number`, `code_supplier_serv`, `identification_number`, `description`, `unit`, `quantity`, `price_unitary`, `amount`, `discount`, `subtotal`, `amount_tax`, `product_profitable`, `product_profitable_id`,`date_created`, `user_id`, `date_modification`, `user_id_modification`) " +
                                        "VALUES (@invoice_id, @date_sale, @sale_order_id, @is_sending, @reference_order_number, @code_supplier_serv, @identification_number, @description, @unit, @quantity, @price_unitary, @amount, @discount, @subtotal, @amount_tax, @product_profitable, @product_profitable_id, @date_created, @user_id, @date_modification, @user_id_modification)",
                    new MySqlParameter[] {
                    new MySqlParameter("@invoice_id", dr["invoice_id"].ToString()),
                    new MySqlParameter("@date_sale", FechaComprobante),
                    new MySqlParameter("@sale_order_id", dr["sale_order_id"].ToString()),
                    new MySqlParameter("@is_sending", dr["ES_ENVIO"]),
                    new MySqlParameter("@reference_order_number", dr["reference_order_number"].ToString()),
                    new MySqlParameter("@code_supplier_serv", dr["code_supplier_service"].ToString()),
                    new MySqlParameter("@identification_number", dr["numberid"].ToString()),
                    new MySqlParameter("@description", dr["description"].ToString()),
                    new MySqlParameter("@unit", dr["unit"].ToString()),
                    new MySqlParameter("@quantity", dr["quantity"]),
                    new MySqlParameter("@price_unitary", dr["price_unitary"]),
                    new MySqlParameter("@amount", dr["amount"]),
                    new MySqlParameter("@discount", dr["discount"]),
                    new MySqlParameter("@subtotal", dr["Subtotal"]),
                    new MySqlParameter("@amount_tax", dr["total_price_tax_inc"]),
                    new MySqlParameter("@product_profitable", MySqlDbType.Decimal),
                    new MySqlParameter("@product_profitable_id", "null"),
                    new MySqlParameter("@date_created", DateTime.Now.ToString("yyyy-MM-dd")),
                    new MySqlParameter("@user_id", "166"),
                    new MySqlParameter("@date_modification", DateTime.Now.ToString("yyyy-MM-dd")),
                    new MySqlParameter("@user_id_modification", "166")
                    }, CommandType.Text);

                    // Marks the source row verified only after its detail copy has been inserted.
                    cn.EjecutaConsulta("UPDATE m_invoice_detail SET verified = 1 WHERE m_invoice_detail_id = @m_invoice_detail_id", new MySqlParameter[] { new MySqlParameter("@m_invoice_detail_id", dr["m_invoice_detail_id"].ToString()) }, CommandType.Text);
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex);
                    // Rows written before the failure stay written; nothing is undone here.
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Performs the same copy as ReglaDetailGeneral, but the SELECT, every INSERT and every
        /// UPDATE go through one clsConexionTransaccion started by Inicia. Any exception in the
        /// loop is logged, Cancela is called and the method returns false; Termina is called only
        /// after all rows succeed. There is no per-row catch, so one bad row ends the batch. Inicia
        /// and the SELECT sit outside the try, so their errors reach the caller without Cancela.
        /// </summary>
        public static Boolean ReglaDetailGeneral_Trans(string query)
        {
            clsConexionTransaccion cnT = new clsConexionTransaccion();
            cnT.Inicia();
            DataTable dt = cnT.TraeDataTable(query, new MySqlParameter[0], CommandType.Text);
            try
            {
                foreach (DataRow dr in dt.Rows)
                {

                        DateTime FechaComprobante = (((MySqlDateTime)dr["date_document"]).IsValidDateTime ? ((MySqlDateTime)dr["date_document"]).GetDateTime() : DateTime.Now);

                        cnT.EjecutaConsulta("INSERT INTO `invoice_detail` (`invoice_id`, `date_sale`, `sale_order_id`, `is_sending`, `reference_order_number`, `code_supplier_serv`, `identification_number`, `description`, `unit`, `quantity`, `price_unitary`, `amount`, `discount`, `subtotal`, `amount_tax`, `product_profitable`, `product_profitable_id`,`date_created`, `user_id`, `date_modification`, `user_id_modification`) " +
                                    "VALUES (@invoice_id, @date_sale, @sale_order_id, @is_sending, @reference_order_number, @code_supplier_serv, @identification_number, @description, @unit, @quantity, @price_unitary, @amount, @discount, @subtotal, @amount_tax, @product_profitable, @product_profitable_id, @date_created, @user_id, @date_modification, @user_id_modification)",
                       new MySqlParameter[] {
                    new MySqlParameter("@invoice_id", dr["invoice_id"].ToString()),
                    new MySqlParameter("@date_sale", FechaComprobante),
                    new MySqlParameter("@sale_order_id", dr["sale_order_id"].ToString()),
                    new MySqlParameter("@is_sending", dr["ES_ENVIO"]),
                    new MySqlParameter("@reference_order_number", dr["reference_order_number"].ToString()),
                    new MySqlParameter("@code_supplier_serv", dr["code_supplier_service"].ToString()),
                    new MySqlParameter("@identification_number", dr["numberid"].ToString()),
                    new MySqlParameter("@description", dr["description"].ToString()),
                    new MySqlParameter("@unit", dr["unit"].ToString()),
                    new MySqlParameter("@quantity", dr["quantity"]),
                    new MySqlParameter("@price_unitary", dr["price_unitary"]),
                    new MySqlParameter("@amount", dr["amount"]),
                    new MySqlParameter("@discount", dr["discount"]),
                    new MySqlParameter("@subtotal", dr["Subtotal"]),
                    new MySqlParameter("@amount_tax", dr["total_price_tax_inc"]),
                    new MySqlParameter("@product_profitable", MySqlDbType.Decimal),
                    new MySqlParameter("@product_profitable_id", "null"),
                    new MySqlParameter("@date_created", DateTime.Now.ToString("yyyy-MM-dd")),
                    new MySqlParameter("@user_id", "166"),
                    new MySqlParameter("@date_modification", DateTime.Now.ToString("yyyy-MM-dd")),
                    new MySqlParameter("@user_id_modification", "166")
                    }, CommandType.Text);

                    // Uses the same connection as the INSERT, so both writes belong to the batch
                    // begun by Inicia.
                    cnT.EjecutaConsulta("UPDATE m_invoice_detail SET verified = 1 WHERE m_invoice_detail_id = @m_invoice_detail_id", new MySqlParameter[] { new MySqlParameter("@m_invoice_detail_id", dr["m_invoice_detail_id"].ToString()) }, CommandType.Text);
                }

                // Reached only when every row's insert and update went through.
                cnT.Termina();
                return true;
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex);
                cnT.Cancela();
                return false;
            }
        }
        /// <summary>
        /// Runs the given SQL text as one command with no parameters, so any values must already be
        /// in the string. Any exception is written to the console and reported as false.
        /// </summary>
        public static Boolean ReglaDetailGeneralInsert(string query)
        {
            clsConexion cn = new clsConexion();
            try
            {
                cn.EjecutaConsulta(query, new MySqlParameter[0], CommandType.Text);
                return true;
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex);
                return false;
            }
        }
    }
}
