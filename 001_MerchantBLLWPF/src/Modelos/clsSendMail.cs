/*
 * Sends a shipping-label mail for a sale order and reports success as a bool. SMTP host, port,
 * sender account, password and the recipient list are each read from an m_configuration row by
 * name. The attachment is the PDF named after the sale order in ExportRoot's guias folder. The
 * configuration reads, port parsing and recipient setup sit outside the try, so their failures
 * reach the caller; only attaching and sending return false.
 */
using MySqlConnector;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Net;
using System.Net.Mail;

namespace MerchantBLLWPF.Modelos
{
    public class clsSendMail
    {
        /// <summary>
        /// Every lookup takes Rows[0], so each setting and the user row must exist; a missing row
        /// throws IndexOutOfRangeException.
        /// </summary>
        public bool Sendmail(string mail_message, string user_id, string sale_order_id, string tracking_number)
        {
            clsConexion cn = new clsConexion();

            DataTable dt = cn.TraeDataTable("select value from m_configuration where name = 'NOTIFICACIONES-APPS-HOST';", new MySqlParameter[0], CommandType.Text);
            DataRow dr = dt.Rows[0];
            string host = dr["value"].ToString();

            dt = cn.TraeDataTable("select value from m_configuration where name = 'NOTIFICACIONES-APPS-PUERTO';", new MySqlParameter[0], CommandType.Text);
            dr = dt.Rows[0];
            string port = dr["value"].ToString();

            dt = cn.TraeDataTable("select value from m_configuration where name = 'NOTIFICACIONES-MERCHANT-EMAIL';", new MySqlParameter[0], CommandType.Text);
            dr = dt.Rows[0];
            string userName = dr["value"].ToString();

            dt = cn.TraeDataTable("select value from m_configuration where name = 'NOTIFICACIONES-MERCHANT-PASS';", new MySqlParameter[0], CommandType.Text);
            dr = dt.Rows[0];
            string pass = dr["value"].ToString();

            dt = cn.TraeDataTable("select value from m_configuration where name = 'NOTIFICACIONES-MAILS-COLOMBIA';", new MySqlParameter[0], CommandType.Text);
            dr = dt.Rows[0];
            string mails = dr["value"].ToString();


            dt = cn.TraeDataTable("select user_email from `user` where user_id = @user_id", new MySqlParameter[] { new MySqlParameter("user_id", user_id) }, CommandType.Text);
            dr = dt.Rows[0];
            string email_user = dr["user_email"].ToString();

            //Propiedades del Email
            String subject = "Envio de Etiquetas, Pedido: " + sale_order_id;
            string mails_string = mails;
            // Recipients are '|'-separated, so two addresses joined by '|' become two To entries.
            // An empty segment, as from a trailing '|', makes To.Add throw.
            List<string> ListMail = mails_string.Split('|').ToList();
            //envio el archivo
            string filePath = Properties.Settings.Default.ExportRoot + "/guias/";
            // For sale order 123 the attachment path is ExportRoot followed by "/guias/123.pdf".
            string fileName = sale_order_id+".pdf";

            //Creamos un nuevo Cliente SMTP y le passamos 
            //las credenciales.
            SmtpClient smtpClient = new SmtpClient();
            smtpClient.DeliveryMethod = SmtpDeliveryMethod.Network;
            smtpClient.UseDefaultCredentials = false;
            smtpClient.EnableSsl = true;
            smtpClient.Host = host;
            // int.Parse throws FormatException when the port setting is not numeric.
            smtpClient.Port = int.Parse(port);
            smtpClient.Credentials = new NetworkCredential(userName, pass);

            //Creamos el objeto de mensaje
            MailMessage message = new MailMessage();

            //Direccion de envio
            MailAddress fromAddress = new MailAddress(userName, subject);

            //Agregamos las propiedades al objeto de mensaje
            foreach (string mail in ListMail)
            {
                message.To.Add(mail.ToString());
            }

            message.Subject = subject;
            message.From = fromAddress;

            try
            {
                // A missing PDF makes the Attachment constructor throw; that is caught below and
                // returned as false, as is any SMTP send failure.
                message.Attachments.Add(new Attachment(filePath + fileName));
                message.IsBodyHtml = false;
                message.Body = mail_message;
                smtpClient.Send(message);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
