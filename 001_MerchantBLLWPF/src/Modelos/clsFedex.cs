/*
 * Builds shipping requests for the carrier from three DataRows (origin, destination order and
 * product), sends them to SOAP rate and ship services or to a REST carta porte endpoint, and
 * records each exchange in the pcg_request table. Cotiza quotes a rate and stores the service type
 * it ended with in Tipo. CreaGuia, CreaMultiguas and MPS read Tipo as their ServiceType, so Cotiza
 * must run first on the same instance. CreaMultiguas declares a package count for a new shipment,
 * and MPS adds one package to a shipment named by a master tracking number and a sequence number.
 * The SOAP methods return the raw reply and turn SOAP and network faults into plain exceptions.
 * The two carta porte methods return true or false and log their exceptions instead of throwing
 * them.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Net;
using System.Web.Services.Protocols;
using MerchantBLLWPF.Modelos.CartaPorte;
using MerchantBLLWPF.wsFedexRate;
using MerchantBLLWPF.wsFedexShip;
using MySqlConnector;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using RestSharp;

namespace MerchantBLLWPF.Modelos
{
    /// <summary>
    /// Keeps no service clients or connections between calls. The only state that survives a call
    /// is Tipo, and it is how one instance carries the quoted service type into the label requests
    /// that follow.
    /// </summary>
    public class clsFedex
    {
        /// <summary>
        /// Holds the name of the service type from Cotiza's last rate attempt, such as
        /// "FEDEX_EXPRESS_SAVER" or "FEDEX_2_DAY_FREIGHT" as produced by the enum's ToString. The
        /// three ship methods copy it unchanged into their string ServiceType field. On a new
        /// instance it stays null until a Cotiza call runs to completion.
        /// </summary>
        public string Tipo { get; set; }

        /// <summary>
        /// Quotes one shipment of the product's weight and dimensions from origen to destino, with
        /// numguias declared as the group count of the single package line. The express saver
        /// service is tried first. If the reply's highest severity is FAILURE or ERROR, the method
        /// asks once more with two-day freight and keeps that second reply whatever it says. The
        /// request and the final reply are logged under reference and sale_order_id, then Tipo is
        /// set and the reply is returned.
        /// </summary>
        public RateReply Cotiza(DataRow origen, DataRow destino, DataRow producto, String sale_order_id, String reference, Int32 numguias)
        {
            try
            {
                RateRequest request = new RateRequest();

                // Credentials are read from appSettings on every call. The same six keys
                // (ParentKey, ParentPassword, Key, Password, AccountNumber and MeterNumber) feed
                // all four SOAP methods. A missing key reads as null through ConfigurationManager
                // instead of throwing.
                request.WebAuthenticationDetail = new wsFedexRate.WebAuthenticationDetail();
                request.WebAuthenticationDetail.ParentCredential = new wsFedexRate.WebAuthenticationCredential();
                request.WebAuthenticationDetail.ParentCredential.Key = ConfigurationManager.AppSettings["ParentKey"];
                request.WebAuthenticationDetail.ParentCredential.Password = ConfigurationManager.AppSettings["ParentPassword"];

                // The user credential sits beside the parent credential in the same authentication
                // detail, and both pairs go with every request.
                request.WebAuthenticationDetail.UserCredential = new wsFedexRate.WebAuthenticationCredential();
                request.WebAuthenticationDetail.UserCredential.Key = ConfigurationManager.AppSettings["Key"];
                request.WebAuthenticationDetail.UserCredential.Password = ConfigurationManager.AppSettings["Password"];

                request.ClientDetail = new wsFedexRate.ClientDetail();
                // Account and meter numbers identify the client to the service. They also come
                // from appSettings, not from the rows.
                request.ClientDetail.AccountNumber = ConfigurationManager.AppSettings["AccountNumber"];
                request.ClientDetail.MeterNumber = ConfigurationManager.AppSettings["MeterNumber"];

                request.TransactionDetail = new wsFedexRate.TransactionDetail();
                request.TransactionDetail.CustomerTransactionId = "*** Express Domestic Shipping Request using PHP ***";

                // The rate proxy is addressed as version 24 of the "crs" service. The ship methods
                // use version 26 of "ship", so each proxy gets its own version block.
                request.Version = new wsFedexRate.VersionId();
                request.Version.Major = 24;
                request.Version.Intermediate = 0;
                request.Version.Minor = 0;
                request.Version.ServiceId = "crs";

                request.RequestedShipment = new wsFedexRate.RequestedShipment();
                // The ship timestamp is the local machine time at the moment the request is built.
                request.RequestedShipment.ShipTimestamp = DateTime.Now;
                request.RequestedShipment.DropoffType = wsFedexRate.DropoffType.REGULAR_PICKUP;
                // Express saver is the first choice. The fallback after the call overwrites this
                // field on this same request object.
                request.RequestedShipment.ServiceType = wsFedexRate.ServiceType.FEDEX_EXPRESS_SAVER;
                request.RequestedShipment.PackagingType = wsFedexRate.PackagingType.YOUR_PACKAGING;

                request.RequestedShipment.TotalWeight = new wsFedexRate.Weight();
                // The weight is parsed with decimal.Parse under the current culture. A DBNull
                // column becomes "" through ToString, and decimal.Parse then throws
                // FormatException, which reaches the last catch and propagates. The same weight
                // for one product is used here and again on the package line.
                request.RequestedShipment.TotalWeight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.TotalWeight.Units = wsFedexRate.WeightUnits.KG;
                // Generated SOAP proxies leave optional value-type fields out of the XML unless
                // the matching Specified flag is true. That is why each number or enum set in this
                // request is paired with its flag.
                request.RequestedShipment.TotalWeight.UnitsSpecified = true;
                request.RequestedShipment.TotalWeight.ValueSpecified = true;

                request.RequestedShipment.Shipper = new wsFedexRate.Party();
                request.RequestedShipment.Shipper.Contact = new wsFedexRate.Contact();
                // Shipper fields come straight from the origen row. That row must have the columns
                // contact_name, company, contact_email, contact_phone, address_1, address_2, city,
                // statecode and zipcode. A missing column makes the DataRow indexer throw, and the
                // last catch rethrows it.
                request.RequestedShipment.Shipper.Contact.PersonName = origen["contact_name"].ToString();
                request.RequestedShipment.Shipper.Contact.CompanyName = origen["company"].ToString();
                request.RequestedShipment.Shipper.Contact.EMailAddress = origen["contact_email"].ToString();
                request.RequestedShipment.Shipper.Contact.PhoneNumber = origen["contact_phone"].ToString();
                request.RequestedShipment.Shipper.Address = new wsFedexRate.Address();
                request.RequestedShipment.Shipper.Address.StreetLines = new string[2] { origen["address_1"].ToString(), origen["address_2"].ToString() };
                request.RequestedShipment.Shipper.Address.City = origen["city"].ToString();
                request.RequestedShipment.Shipper.Address.StateOrProvinceCode = origen["statecode"].ToString();
                request.RequestedShipment.Shipper.Address.PostalCode = origen["zipcode"].ToString();
                // Both shipper and recipient are fixed to Mexico whatever the rows contain.
                request.RequestedShipment.Shipper.Address.CountryCode = "MX";
                request.RequestedShipment.Shipper.Address.CountryName = "MEXICO";

                request.RequestedShipment.Recipient = new wsFedexRate.Party();
                request.RequestedShipment.Recipient.Contact = new wsFedexRate.Contact();
                // The recipient's name fills both PersonName and CompanyName, and the email goes
                // out empty. The state code is also left empty below, so the recipient is located
                // only by street lines, city and postal code.
                request.RequestedShipment.Recipient.Contact.PersonName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.CompanyName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.EMailAddress = String.Empty;
                request.RequestedShipment.Recipient.Contact.PhoneNumber = destino["shipping_phone"].ToString();
                request.RequestedShipment.Recipient.Address = new wsFedexRate.Address();
                // The recipient gets three street lines, the third being the neighborhood column.
                // The shipper gets two.
                request.RequestedShipment.Recipient.Address.StreetLines = new string[3] { destino["shipping_address1"].ToString(), destino["shipping_address2"].ToString(), destino["shipping_neighborhood"].ToString() };
                request.RequestedShipment.Recipient.Address.City = destino["shipping_city"].ToString();
                request.RequestedShipment.Recipient.Address.StateOrProvinceCode = string.Empty;
                request.RequestedShipment.Recipient.Address.PostalCode = destino["shipping_zipcode"].ToString();
                request.RequestedShipment.Recipient.Address.CountryCode = "MX";
                // The recipient is always flagged residential. ResidentialSpecified is what makes
                // that flag appear in the XML.
                request.RequestedShipment.Recipient.Address.Residential = true;
                request.RequestedShipment.Recipient.Address.ResidentialSpecified = true;
                request.RequestedShipment.Recipient.Address.CountryName = "MEXICO";

                request.RequestedShipment.ShippingChargesPayment = new wsFedexRate.Payment();
                // Charges are billed to the sender. The payor block carries only the literal
                // account value and a country code; the AccountNumber setting is used in
                // ClientDetail alone.
                request.RequestedShipment.ShippingChargesPayment.PaymentType = wsFedexRate.PaymentType.SENDER;
                request.RequestedShipment.ShippingChargesPayment.PaymentTypeSpecified = true;
                request.RequestedShipment.ShippingChargesPayment.Payor = new wsFedexRate.Payor();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty = new wsFedexRate.Party();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.AccountNumber = "YOUR_FEDEX_ACCOUNT_NUMBER";
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address = new wsFedexRate.Address();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address.CountryCode = "MX";

                // These four flags make the timestamp, dropoff, service and packaging values
                // appear in the serialized rate request.
                request.RequestedShipment.ShipTimestampSpecified = true;
                request.RequestedShipment.DropoffTypeSpecified = true;
                request.RequestedShipment.ServiceTypeSpecified = true;
                request.RequestedShipment.PackagingTypeSpecified = true;

                // A label specification is sent even on this rate request. It holds the same
                // format, image and stock values the ship methods use.
                request.RequestedShipment.LabelSpecification = new wsFedexRate.LabelSpecification();
                request.RequestedShipment.LabelSpecification.LabelFormatType = wsFedexRate.LabelFormatType.COMMON2D;
                request.RequestedShipment.LabelSpecification.LabelFormatTypeSpecified = true;
                request.RequestedShipment.LabelSpecification.ImageType = wsFedexRate.ShippingDocumentImageType.PDF;
                request.RequestedShipment.LabelSpecification.ImageTypeSpecified = true;
                request.RequestedShipment.LabelSpecification.LabelStockType = wsFedexRate.LabelStockType.PAPER_7X475;
                request.RequestedShipment.LabelSpecification.LabelStockTypeSpecified = true;

                // One line item stands for every package. Its GroupPackageCount carries numguias.
                // For example, numguias 3 with a weight of 2.5 declares three packages of 2.5 kg
                // each, while TotalWeight stays 2.5.
                request.RequestedShipment.PackageCount = "0";
                request.RequestedShipment.RequestedPackageLineItems = new wsFedexRate.RequestedPackageLineItem[1];
                request.RequestedShipment.RequestedPackageLineItems[0] = new wsFedexRate.RequestedPackageLineItem();
                request.RequestedShipment.RequestedPackageLineItems[0].SequenceNumber = "1";

                // numguias is an Int32 turned into the string the proxy expects. Zero or negative
                // values are passed through without a check.
                request.RequestedShipment.RequestedPackageLineItems[0].GroupPackageCount = numguias.ToString();
                request.RequestedShipment.RequestedPackageLineItems[0].Weight = new wsFedexRate.Weight();
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Units = wsFedexRate.WeightUnits.KG;
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.ValueSpecified = true;
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.UnitsSpecified = true;

                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions = new wsFedexRate.Dimensions();
                // Each dimension is parsed as a double and formatted with "F0". That rounds it to
                // whole centimeters with no decimal separator, so 30.2 becomes "30" and 12.6
                // becomes "13". An empty or non-numeric column throws FormatException.
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Height = double.Parse(producto["height"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Length = double.Parse(producto["length"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Width = double.Parse(producto["width"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Units = wsFedexRate.LinearUnits.CM;
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.UnitsSpecified = true;

                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences = new wsFedexRate.CustomerReference[1];
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0] = new wsFedexRate.CustomerReference();
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].CustomerReferenceType = wsFedexRate.CustomerReferenceType.CUSTOMER_REFERENCE;
                // The customer reference is a fixed literal. The reference argument is used only
                // in the log row.
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].Value = "RefXXXXX";
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].CustomerReferenceTypeSpecified = true;

                // writeRequest is a second reference to the same object, not a copy. The logged
                // JSON therefore shows the service type as it stands after any fallback below.
                RateRequest writeRequest = request;

                RateService service = new RateService();
                // Timeout is in milliseconds, so each SOAP call may wait up to two minutes. With
                // the fallback, one Cotiza call can spend about four minutes on the service.
                service.Timeout = 120000;
                service.SoapVersion = SoapProtocolVersion.Soap11;

                // A transport failure or SOAP fault thrown here skips both the fallback and the
                // log insert and goes straight to the catch blocks.
                RateReply reply = service.getRates(request); // Service call

                // Only a highest severity of FAILURE or ERROR triggers the single retry; any other
                // severity keeps the first reply. The retry sends the same object with just
                // ServiceType changed, and its reply replaces the first one without another
                // severity check.
                if ((reply.HighestSeverity == wsFedexRate.NotificationSeverityType.FAILURE) || ((reply.HighestSeverity == wsFedexRate.NotificationSeverityType.ERROR)))
                {
                    request.RequestedShipment.ServiceType = wsFedexRate.ServiceType.FEDEX_2_DAY_FREIGHT;
                    reply = service.getRates(request); // Service call
                }

                // Logging happens only after the service calls return. Both objects are stored as
                // Json.NET text, with reference as purchase_order_id and a fixed source label. If
                // the insert throws, the method exits before Tipo is updated, so the next ship
                // call still sees the previous value.
                clsConexion conexion = new clsConexion();
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlParameter[]
                {
                        new MySqlParameter("@request_str",  JsonConvert.SerializeObject(writeRequest)),
                        new MySqlParameter("@response_str",  JsonConvert.SerializeObject(reply)),
                        new MySqlParameter("@purchase_order_id",  reference),
                        new MySqlParameter("@sale_order_id",  sale_order_id),
                        new MySqlParameter("@source",  "Merch Fedex")
                }, CommandType.Text);
                // Tipo takes the enum name of the service behind the returned reply. The ship
                // methods send that name as their ServiceType string.
                this.Tipo = request.RequestedShipment.ServiceType.ToString();
                // The reply is returned as received. Callers must read its severity and
                // notifications to know whether the rate is usable.
                return reply;
            }
            catch (System.Web.Services.Protocols.SoapException se)
            {
                // A SOAP fault becomes a plain Exception. Its message is the fault detail's inner
                // text when that is non-empty, and otherwise the fault's own message, so callers
                // handle a single exception type.
                string message = (!System.String.IsNullOrEmpty(se.Detail.InnerText) ? se.Detail.InnerText : se.Message);
                throw new System.Exception(message);
            }
            catch (System.Net.WebException ex)
            {
                // Network failures such as a timeout or a refused connection are rethrown as a
                // plain Exception that carries only the message.
                throw new System.Exception(ex.Message);
            }
            catch (System.Exception ex)
            {
                // Any other exception is rethrown from here. That includes parse errors from the
                // rows and a failed log insert.
                throw ex;
            }
        }

        /// <summary>
        /// Requests a single-package label using the service type in Tipo and returns the raw reply
        /// without checking its severity. Shipper, recipient, payment and label blocks are built
        /// from the rows as in Cotiza, but with the ship proxy's types. The package line also
        /// carries the product's seller_sku. Request and reply are logged before returning, and
        /// faults are converted as in Cotiza.
        /// </summary>
        public wsFedexShip.ProcessShipmentReply CreaGuia(DataRow origen, DataRow destino, DataRow producto, String sale_order_id, String reference)
        {
            try
            {
                // The ship proxy's types are separate from the rate proxy's, so this request is
                // built again from the rows rather than taken from Cotiza.
                wsFedexShip.ProcessShipmentRequest request = new wsFedexShip.ProcessShipmentRequest();

                request.WebAuthenticationDetail = new wsFedexShip.WebAuthenticationDetail();
                request.WebAuthenticationDetail.ParentCredential = new wsFedexShip.WebAuthenticationCredential();
                request.WebAuthenticationDetail.ParentCredential.Key = ConfigurationManager.AppSettings["ParentKey"];
                request.WebAuthenticationDetail.ParentCredential.Password = ConfigurationManager.AppSettings["ParentPassword"];

                request.WebAuthenticationDetail.UserCredential = new wsFedexShip.WebAuthenticationCredential();
                request.WebAuthenticationDetail.UserCredential.Key = ConfigurationManager.AppSettings["Key"];
                request.WebAuthenticationDetail.UserCredential.Password = ConfigurationManager.AppSettings["Password"];

                request.ClientDetail = new wsFedexShip.ClientDetail();
                request.ClientDetail.AccountNumber = ConfigurationManager.AppSettings["AccountNumber"];
                request.ClientDetail.MeterNumber = ConfigurationManager.AppSettings["MeterNumber"];

                request.TransactionDetail = new wsFedexShip.TransactionDetail();
                request.TransactionDetail.CustomerTransactionId = "*** Express Domestic Shipping Request using PHP ***";

                request.Version = new wsFedexShip.VersionId();
                // Version 26 of "ship" is shared by CreaGuia, CreaMultiguas and MPS.
                request.Version.Major = 26;
                request.Version.Intermediate = 0;
                request.Version.Minor = 0;
                request.Version.ServiceId = "ship";

                request.RequestedShipment = new wsFedexShip.RequestedShipment();
                request.RequestedShipment.ShipTimestamp = DateTime.Now;
                request.RequestedShipment.DropoffType = wsFedexShip.DropoffType.REGULAR_PICKUP;
                // In this proxy ServiceType is a string taken from Tipo. If Cotiza has not run on
                // this instance, the field is null.
                request.RequestedShipment.ServiceType = this.Tipo;
                // Packaging type is also a string here, with the same name as the enum value in
                // the rate request.
                request.RequestedShipment.PackagingType = "YOUR_PACKAGING";

                request.RequestedShipment.TotalWeight = new wsFedexShip.Weight();
                // Weight and dimensions are parsed from producto exactly as in Cotiza, so the same
                // culture and DBNull rules apply.
                request.RequestedShipment.TotalWeight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.TotalWeight.Units = wsFedexShip.WeightUnits.KG;

                // The shipper block needs the same origen columns as Cotiza.
                request.RequestedShipment.Shipper = new wsFedexShip.Party();
                request.RequestedShipment.Shipper.Contact = new wsFedexShip.Contact();
                request.RequestedShipment.Shipper.Contact.PersonName = origen["contact_name"].ToString();
                request.RequestedShipment.Shipper.Contact.CompanyName = origen["company"].ToString();
                request.RequestedShipment.Shipper.Contact.EMailAddress = origen["contact_email"].ToString();
                request.RequestedShipment.Shipper.Contact.PhoneNumber = origen["contact_phone"].ToString();
                request.RequestedShipment.Shipper.Address = new wsFedexShip.Address();
                request.RequestedShipment.Shipper.Address.StreetLines = new string[2] { origen["address_1"].ToString(), origen["address_2"].ToString() };
                request.RequestedShipment.Shipper.Address.City = origen["city"].ToString();
                request.RequestedShipment.Shipper.Address.StateOrProvinceCode = origen["statecode"].ToString();
                request.RequestedShipment.Shipper.Address.PostalCode = origen["zipcode"].ToString();
                request.RequestedShipment.Shipper.Address.CountryCode = "MX";
                request.RequestedShipment.Shipper.Address.CountryName = "MEXICO";

                // The recipient is built exactly as in the rate request: residential, empty email
                // and state, and the neighborhood as the third street line.
                request.RequestedShipment.Recipient = new wsFedexShip.Party();
                request.RequestedShipment.Recipient.Contact = new wsFedexShip.Contact();
                request.RequestedShipment.Recipient.Contact.PersonName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.CompanyName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.EMailAddress = String.Empty;
                request.RequestedShipment.Recipient.Contact.PhoneNumber = destino["shipping_phone"].ToString();
                request.RequestedShipment.Recipient.Address = new wsFedexShip.Address();
                request.RequestedShipment.Recipient.Address.StreetLines = new string[3] { destino["shipping_address1"].ToString(), destino["shipping_address2"].ToString(), destino["shipping_neighborhood"].ToString() };
                request.RequestedShipment.Recipient.Address.City = destino["shipping_city"].ToString();
                request.RequestedShipment.Recipient.Address.StateOrProvinceCode = String.Empty;
                request.RequestedShipment.Recipient.Address.PostalCode = destino["shipping_zipcode"].ToString();
                request.RequestedShipment.Recipient.Address.CountryCode = "MX";
                request.RequestedShipment.Recipient.Address.Residential = true;
                request.RequestedShipment.Recipient.Address.ResidentialSpecified = true;
                request.RequestedShipment.Recipient.Address.CountryName = "MEXICO";

                // Charges are again billed to the sender, with the same literal payor account
                // value.
                request.RequestedShipment.ShippingChargesPayment = new wsFedexShip.Payment();
                request.RequestedShipment.ShippingChargesPayment.PaymentType = wsFedexShip.PaymentType.SENDER;
                request.RequestedShipment.ShippingChargesPayment.Payor = new wsFedexShip.Payor();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty = new wsFedexShip.Party();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.AccountNumber = "YOUR_FEDEX_ACCOUNT_NUMBER";
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address = new wsFedexShip.Address();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address.CountryCode = "MX";


                // The label is requested as a PDF on the stock type set below. The reply is where
                // the label would be returned, and this method does not extract it.
                request.RequestedShipment.LabelSpecification = new wsFedexShip.LabelSpecification();
                request.RequestedShipment.LabelSpecification.LabelFormatType = wsFedexShip.LabelFormatType.COMMON2D;
                request.RequestedShipment.LabelSpecification.ImageType = wsFedexShip.ShippingDocumentImageType.PDF;
                request.RequestedShipment.LabelSpecification.ImageTypeSpecified = true;
                request.RequestedShipment.LabelSpecification.LabelStockType = wsFedexShip.LabelStockType.PAPER_7X475;
                request.RequestedShipment.LabelSpecification.LabelStockTypeSpecified = true;

                // The shipment declares package count "0" and one line item with GroupPackageCount
                // "1". This differs from the rate request, whose group count came from numguias.
                request.RequestedShipment.PackageCount = "0";
                request.RequestedShipment.RequestedPackageLineItems = new wsFedexShip.RequestedPackageLineItem[1];
                request.RequestedShipment.RequestedPackageLineItems[0] = new wsFedexShip.RequestedPackageLineItem();
                request.RequestedShipment.RequestedPackageLineItems[0].SequenceNumber = "1";

                request.RequestedShipment.RequestedPackageLineItems[0].GroupPackageCount = "1";
                request.RequestedShipment.RequestedPackageLineItems[0].Weight = new wsFedexShip.Weight();
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Units = wsFedexShip.WeightUnits.KG;

                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions = new wsFedexShip.Dimensions();
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Height = double.Parse(producto["height"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Length = double.Parse(producto["length"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Width = double.Parse(producto["width"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Units = wsFedexShip.LinearUnits.CM;

                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences = new wsFedexShip.CustomerReference[1];
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0] = new wsFedexShip.CustomerReference();
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].CustomerReferenceType = wsFedexShip.CustomerReferenceType.CUSTOMER_REFERENCE;
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].Value = "RefXXXXX";

                // The product's seller_sku is sent as both the item description and the clearance
                // description. A missing seller_sku column throws before any call is made.
                request.RequestedShipment.RequestedPackageLineItems[0].ItemDescription = producto["seller_sku"].ToString();
                request.RequestedShipment.RequestedPackageLineItems[0].ItemDescriptionForClearance = producto["seller_sku"].ToString();

                ShipService service = new ShipService();
                service.Timeout = 120000;
                service.SoapVersion = SoapProtocolVersion.Soap11;
                // The reply comes back whatever its severity. Callers must check HighestSeverity
                // and the completed shipment detail themselves.
                ProcessShipmentReply response = service.processShipment(request); // CALL TO FEDEX
                // Same pcg_request logging as Cotiza, and here the request itself is serialized. A
                // failing insert discards the reply even though the shipment call has already
                // returned.
                clsConexion conexion = new clsConexion();
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlParameter[]
                {
                        new MySqlParameter("@request_str",  JsonConvert.SerializeObject(request)),
                        new MySqlParameter("@response_str", JsonConvert.SerializeObject(response)),
                        new MySqlParameter("@purchase_order_id",  reference),
                        new MySqlParameter("@sale_order_id",  sale_order_id),
                        new MySqlParameter("@source",  "Merch Fedex")
                }, CommandType.Text);
                // Only a successful service call followed by a successful log insert reaches this
                // return.
                return response;
            }
            catch (System.Web.Services.Protocols.SoapException se)
            {
                string message = (!System.String.IsNullOrEmpty(se.Detail.InnerText) ? se.Detail.InnerText : se.Message);
                throw new System.Exception(message);
            }
            catch (System.Net.WebException ex)
            {
                throw new System.Exception(ex.Message);
            }
            catch (System.Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Builds the request that opens a multi-package shipment. It matches CreaGuia's request
        /// except that PackageCount comes from numGuia. The single line item still has
        /// SequenceNumber "1" and GroupPackageCount "1", so only the first package is described.
        /// MPS is the method that sends further packages against a master tracking number.
        /// </summary>
        public wsFedexShip.ProcessShipmentReply CreaMultiguas(DataRow origen, DataRow destino, DataRow producto, String sale_order_id, String reference, String numGuia)
        {
            try
            {
                // Authentication, client and version blocks are the same as in CreaGuia, with the
                // same appSettings keys.
                wsFedexShip.ProcessShipmentRequest request = new wsFedexShip.ProcessShipmentRequest();

                request.WebAuthenticationDetail = new wsFedexShip.WebAuthenticationDetail();
                request.WebAuthenticationDetail.ParentCredential = new wsFedexShip.WebAuthenticationCredential();
                request.WebAuthenticationDetail.ParentCredential.Key = ConfigurationManager.AppSettings["ParentKey"];
                request.WebAuthenticationDetail.ParentCredential.Password = ConfigurationManager.AppSettings["ParentPassword"];

                request.WebAuthenticationDetail.UserCredential = new wsFedexShip.WebAuthenticationCredential();
                request.WebAuthenticationDetail.UserCredential.Key = ConfigurationManager.AppSettings["Key"];
                request.WebAuthenticationDetail.UserCredential.Password = ConfigurationManager.AppSettings["Password"];

                request.ClientDetail = new wsFedexShip.ClientDetail();
                request.ClientDetail.AccountNumber = ConfigurationManager.AppSettings["AccountNumber"];
                request.ClientDetail.MeterNumber = ConfigurationManager.AppSettings["MeterNumber"];

                request.TransactionDetail = new wsFedexShip.TransactionDetail();
                request.TransactionDetail.CustomerTransactionId = "*** Express Domestic Shipping Request using PHP ***";

                request.Version = new wsFedexShip.VersionId();
                request.Version.Major = 26;
                request.Version.Intermediate = 0;
                request.Version.Minor = 0;
                request.Version.ServiceId = "ship";

                request.RequestedShipment = new wsFedexShip.RequestedShipment();
                request.RequestedShipment.ShipTimestamp = DateTime.Now;
                request.RequestedShipment.DropoffType = wsFedexShip.DropoffType.REGULAR_PICKUP;
                // Reads the same Tipo as CreaGuia, so every package sent from one instance shares
                // the quoted service type.
                request.RequestedShipment.ServiceType = this.Tipo;
                request.RequestedShipment.PackagingType = "YOUR_PACKAGING";

                request.RequestedShipment.TotalWeight = new wsFedexShip.Weight();
                // TotalWeight is the weight of one product, not multiplied by numGuia.
                request.RequestedShipment.TotalWeight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.TotalWeight.Units = wsFedexShip.WeightUnits.KG;

                request.RequestedShipment.Shipper = new wsFedexShip.Party();
                request.RequestedShipment.Shipper.Contact = new wsFedexShip.Contact();
                request.RequestedShipment.Shipper.Contact.PersonName = origen["contact_name"].ToString();
                request.RequestedShipment.Shipper.Contact.CompanyName = origen["company"].ToString();
                request.RequestedShipment.Shipper.Contact.EMailAddress = origen["contact_email"].ToString();
                request.RequestedShipment.Shipper.Contact.PhoneNumber = origen["contact_phone"].ToString();
                request.RequestedShipment.Shipper.Address = new wsFedexShip.Address();
                request.RequestedShipment.Shipper.Address.StreetLines = new string[2] { origen["address_1"].ToString(), origen["address_2"].ToString() };
                request.RequestedShipment.Shipper.Address.City = origen["city"].ToString();
                request.RequestedShipment.Shipper.Address.StateOrProvinceCode = origen["statecode"].ToString();
                request.RequestedShipment.Shipper.Address.PostalCode = origen["zipcode"].ToString();
                request.RequestedShipment.Shipper.Address.CountryCode = "MX";
                request.RequestedShipment.Shipper.Address.CountryName = "MEXICO";

                request.RequestedShipment.Recipient = new wsFedexShip.Party();
                request.RequestedShipment.Recipient.Contact = new wsFedexShip.Contact();
                request.RequestedShipment.Recipient.Contact.PersonName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.CompanyName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.EMailAddress = String.Empty;
                request.RequestedShipment.Recipient.Contact.PhoneNumber = destino["shipping_phone"].ToString();
                request.RequestedShipment.Recipient.Address = new wsFedexShip.Address();
                request.RequestedShipment.Recipient.Address.StreetLines = new string[3] { destino["shipping_address1"].ToString(), destino["shipping_address2"].ToString(), destino["shipping_neighborhood"].ToString() };
                request.RequestedShipment.Recipient.Address.City = destino["shipping_city"].ToString();
                request.RequestedShipment.Recipient.Address.StateOrProvinceCode = String.Empty;
                request.RequestedShipment.Recipient.Address.PostalCode = destino["shipping_zipcode"].ToString();
                request.RequestedShipment.Recipient.Address.CountryCode = "MX";
                request.RequestedShipment.Recipient.Address.Residential = true;
                request.RequestedShipment.Recipient.Address.ResidentialSpecified = true;
                request.RequestedShipment.Recipient.Address.CountryName = "MEXICO";

                request.RequestedShipment.ShippingChargesPayment = new wsFedexShip.Payment();
                request.RequestedShipment.ShippingChargesPayment.PaymentType = wsFedexShip.PaymentType.SENDER;
                request.RequestedShipment.ShippingChargesPayment.Payor = new wsFedexShip.Payor();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty = new wsFedexShip.Party();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.AccountNumber = "YOUR_FEDEX_ACCOUNT_NUMBER";
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address = new wsFedexShip.Address();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address.CountryCode = "MX";


                request.RequestedShipment.LabelSpecification = new wsFedexShip.LabelSpecification();
                request.RequestedShipment.LabelSpecification.LabelFormatType = wsFedexShip.LabelFormatType.COMMON2D;
                request.RequestedShipment.LabelSpecification.ImageType = wsFedexShip.ShippingDocumentImageType.PDF;
                request.RequestedShipment.LabelSpecification.ImageTypeSpecified = true;
                request.RequestedShipment.LabelSpecification.LabelStockType = wsFedexShip.LabelStockType.PAPER_7X475;
                request.RequestedShipment.LabelSpecification.LabelStockTypeSpecified = true;
                // numGuia is already a string, so ToString returns it unchanged. A value of "3"
                // declares a three-package shipment, and this request still sends only package 1.
                // The value is not validated here.
                request.RequestedShipment.PackageCount = numGuia.ToString();

                // One line item with sequence 1 is the package this call actually ships.
                request.RequestedShipment.RequestedPackageLineItems = new wsFedexShip.RequestedPackageLineItem[1];
                request.RequestedShipment.RequestedPackageLineItems[0] = new wsFedexShip.RequestedPackageLineItem();
                request.RequestedShipment.RequestedPackageLineItems[0].SequenceNumber = "1";

                request.RequestedShipment.RequestedPackageLineItems[0].GroupPackageCount = "1";
                request.RequestedShipment.RequestedPackageLineItems[0].Weight = new wsFedexShip.Weight();
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Units = wsFedexShip.WeightUnits.KG;

                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions = new wsFedexShip.Dimensions();
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Height = double.Parse(producto["height"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Length = double.Parse(producto["length"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Width = double.Parse(producto["width"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Units = wsFedexShip.LinearUnits.CM;

                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences = new wsFedexShip.CustomerReference[1];
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0] = new wsFedexShip.CustomerReference();
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].CustomerReferenceType = wsFedexShip.CustomerReferenceType.CUSTOMER_REFERENCE;
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].Value = "RefXXXXX";

                request.RequestedShipment.RequestedPackageLineItems[0].ItemDescription = producto["seller_sku"].ToString();
                request.RequestedShipment.RequestedPackageLineItems[0].ItemDescriptionForClearance = producto["seller_sku"].ToString();

                ShipService service = new ShipService();
                service.Timeout = 120000;
                service.SoapVersion = SoapProtocolVersion.Soap11;
                // Logged and returned like CreaGuia, with the same fault conversion in the catch
                // blocks.
                ProcessShipmentReply response = service.processShipment(request); // CALL TO FEDEX
                clsConexion conexion = new clsConexion();
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlParameter[]
                {
                        new MySqlParameter("@request_str",  JsonConvert.SerializeObject(request)),
                        new MySqlParameter("@response_str", JsonConvert.SerializeObject(response)),
                        new MySqlParameter("@purchase_order_id",  reference),
                        new MySqlParameter("@sale_order_id",  sale_order_id),
                        new MySqlParameter("@source",  "Merch Fedex")
                }, CommandType.Text);
                return response;
            }
            catch (System.Web.Services.Protocols.SoapException se)
            {
                string message = (!System.String.IsNullOrEmpty(se.Detail.InnerText) ? se.Detail.InnerText : se.Message);
                throw new System.Exception(message);
            }
            catch (System.Net.WebException ex)
            {
                throw new System.Exception(ex.Message);
            }
            catch (System.Exception ex)
            {
                throw ex;
            }
        }


        /// <summary>
        /// Adds one package to an existing shipment. The request carries a MasterTrackingId built
        /// from TrackingNumber and a line item whose SequenceNumber is sequenceNumber. Every other
        /// block is built from the rows as in CreaGuia, and the request and reply are logged and
        /// faults converted the same way.
        /// </summary>
        public wsFedexShip.ProcessShipmentReply MPS(DataRow origen, DataRow destino, DataRow producto, String sale_order_id, String reference, String TrackingNumber, String sequenceNumber)
        {
            try
            {
                wsFedexShip.ProcessShipmentRequest request = new wsFedexShip.ProcessShipmentRequest();

                request.WebAuthenticationDetail = new wsFedexShip.WebAuthenticationDetail();
                request.WebAuthenticationDetail.ParentCredential = new wsFedexShip.WebAuthenticationCredential();
                request.WebAuthenticationDetail.ParentCredential.Key = ConfigurationManager.AppSettings["ParentKey"];
                request.WebAuthenticationDetail.ParentCredential.Password = ConfigurationManager.AppSettings["ParentPassword"];

                request.WebAuthenticationDetail.UserCredential = new wsFedexShip.WebAuthenticationCredential();
                request.WebAuthenticationDetail.UserCredential.Key = ConfigurationManager.AppSettings["Key"];
                request.WebAuthenticationDetail.UserCredential.Password = ConfigurationManager.AppSettings["Password"];

                request.ClientDetail = new wsFedexShip.ClientDetail();
                request.ClientDetail.AccountNumber = ConfigurationManager.AppSettings["AccountNumber"];
                request.ClientDetail.MeterNumber = ConfigurationManager.AppSettings["MeterNumber"];

                request.TransactionDetail = new wsFedexShip.TransactionDetail();
                request.TransactionDetail.CustomerTransactionId = "*** Express Domestic Shipping Request using PHP ***";

                request.Version = new wsFedexShip.VersionId();
                request.Version.Major = 26;
                request.Version.Intermediate = 0;
                request.Version.Minor = 0;
                request.Version.ServiceId = "ship";

                request.RequestedShipment = new wsFedexShip.RequestedShipment();
                request.RequestedShipment.ShipTimestamp = DateTime.Now;
                request.RequestedShipment.DropoffType = wsFedexShip.DropoffType.REGULAR_PICKUP;
                // The service type again comes from Tipo, so it must match the one used to open
                // the shipment for the packages to agree.
                request.RequestedShipment.ServiceType = this.Tipo;
                request.RequestedShipment.PackagingType = "YOUR_PACKAGING";

                request.RequestedShipment.TotalWeight = new wsFedexShip.Weight();
                request.RequestedShipment.TotalWeight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.TotalWeight.Units = wsFedexShip.WeightUnits.KG;

                request.RequestedShipment.Shipper = new wsFedexShip.Party();
                request.RequestedShipment.Shipper.Contact = new wsFedexShip.Contact();
                request.RequestedShipment.Shipper.Contact.PersonName = origen["contact_name"].ToString();
                request.RequestedShipment.Shipper.Contact.CompanyName = origen["company"].ToString();
                request.RequestedShipment.Shipper.Contact.EMailAddress = origen["contact_email"].ToString();
                request.RequestedShipment.Shipper.Contact.PhoneNumber = origen["contact_phone"].ToString();
                request.RequestedShipment.Shipper.Address = new wsFedexShip.Address();
                request.RequestedShipment.Shipper.Address.StreetLines = new string[2] { origen["address_1"].ToString(), origen["address_2"].ToString() };
                request.RequestedShipment.Shipper.Address.City = origen["city"].ToString();
                request.RequestedShipment.Shipper.Address.StateOrProvinceCode = origen["statecode"].ToString();
                request.RequestedShipment.Shipper.Address.PostalCode = origen["zipcode"].ToString();
                request.RequestedShipment.Shipper.Address.CountryCode = "MX";
                request.RequestedShipment.Shipper.Address.CountryName = "MEXICO";

                request.RequestedShipment.Recipient = new wsFedexShip.Party();
                request.RequestedShipment.Recipient.Contact = new wsFedexShip.Contact();
                request.RequestedShipment.Recipient.Contact.PersonName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.CompanyName = destino["shipping_recipient"].ToString();
                request.RequestedShipment.Recipient.Contact.EMailAddress = String.Empty;
                request.RequestedShipment.Recipient.Contact.PhoneNumber = destino["shipping_phone"].ToString();
                request.RequestedShipment.Recipient.Address = new wsFedexShip.Address();
                request.RequestedShipment.Recipient.Address.StreetLines = new string[3] { destino["shipping_address1"].ToString(), destino["shipping_address2"].ToString(), destino["shipping_neighborhood"].ToString() };
                request.RequestedShipment.Recipient.Address.City = destino["shipping_city"].ToString();
                request.RequestedShipment.Recipient.Address.StateOrProvinceCode = String.Empty;
                request.RequestedShipment.Recipient.Address.PostalCode = destino["shipping_zipcode"].ToString();
                request.RequestedShipment.Recipient.Address.CountryCode = "MX";
                request.RequestedShipment.Recipient.Address.Residential = true;
                request.RequestedShipment.Recipient.Address.ResidentialSpecified = true;
                request.RequestedShipment.Recipient.Address.CountryName = "MEXICO";

                request.RequestedShipment.ShippingChargesPayment = new wsFedexShip.Payment();
                request.RequestedShipment.ShippingChargesPayment.PaymentType = wsFedexShip.PaymentType.SENDER;
                request.RequestedShipment.ShippingChargesPayment.Payor = new wsFedexShip.Payor();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty = new wsFedexShip.Party();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.AccountNumber = "YOUR_FEDEX_ACCOUNT_NUMBER";
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address = new wsFedexShip.Address();
                request.RequestedShipment.ShippingChargesPayment.Payor.ResponsibleParty.Address.CountryCode = "MX";


                request.RequestedShipment.LabelSpecification = new wsFedexShip.LabelSpecification();
                request.RequestedShipment.LabelSpecification.LabelFormatType = wsFedexShip.LabelFormatType.COMMON2D;
                request.RequestedShipment.LabelSpecification.ImageType = wsFedexShip.ShippingDocumentImageType.PDF;
                request.RequestedShipment.LabelSpecification.ImageTypeSpecified = true;
                request.RequestedShipment.LabelSpecification.LabelStockType = wsFedexShip.LabelStockType.PAPER_7X475;
                request.RequestedShipment.LabelSpecification.LabelStockTypeSpecified = true;

                // The package count is fixed at "1" on every call, whatever count CreaMultiguas
                // declared.
                request.RequestedShipment.PackageCount = "1";

                // The master tracking id ties this package to the shipment that owns
                // TrackingNumber. Its type is set to the carrier's own tracking id type, and
                // TrackingNumber.ToString returns the string passed in.
                request.RequestedShipment.MasterTrackingId = new wsFedexShip.TrackingId();
                request.RequestedShipment.MasterTrackingId.TrackingIdType = wsFedexShip.TrackingIdType.FEDEX;
                request.RequestedShipment.MasterTrackingId.TrackingNumber = TrackingNumber.ToString();

                request.RequestedShipment.RequestedPackageLineItems = new wsFedexShip.RequestedPackageLineItem[1];
                request.RequestedShipment.RequestedPackageLineItems[0] = new wsFedexShip.RequestedPackageLineItem();
                // sequenceNumber is used as given, for example "2" for the second package. Nothing
                // checks it against the declared package count or against numbers already used.
                request.RequestedShipment.RequestedPackageLineItems[0].SequenceNumber = sequenceNumber.ToString();
                // Each call ships exactly one package, so the group count stays "1".
                request.RequestedShipment.RequestedPackageLineItems[0].GroupPackageCount = "1";

                request.RequestedShipment.RequestedPackageLineItems[0].Weight = new wsFedexShip.Weight();
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Value = decimal.Parse(producto["weight"].ToString());
                request.RequestedShipment.RequestedPackageLineItems[0].Weight.Units = wsFedexShip.WeightUnits.KG;

                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions = new wsFedexShip.Dimensions();
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Height = double.Parse(producto["height"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Length = double.Parse(producto["length"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Width = double.Parse(producto["width"].ToString()).ToString("F0");
                request.RequestedShipment.RequestedPackageLineItems[0].Dimensions.Units = wsFedexShip.LinearUnits.CM;

                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences = new wsFedexShip.CustomerReference[1];
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0] = new wsFedexShip.CustomerReference();
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].CustomerReferenceType = wsFedexShip.CustomerReferenceType.CUSTOMER_REFERENCE;
                request.RequestedShipment.RequestedPackageLineItems[0].CustomerReferences[0].Value = "RefXXXXX";

                request.RequestedShipment.RequestedPackageLineItems[0].ItemDescription = producto["seller_sku"].ToString();
                request.RequestedShipment.RequestedPackageLineItems[0].ItemDescriptionForClearance = producto["seller_sku"].ToString();

                // The same two-minute timeout and SOAP 1.1 settings as the other ship calls.
                ShipService service = new ShipService();
                service.Timeout = 120000;
                service.SoapVersion = SoapProtocolVersion.Soap11;

                ProcessShipmentReply response = service.processShipment(request); // CALL TO FEDEX
                clsConexion conexion = new clsConexion();
                // Each added package writes its own log row under the same reference and
                // sale_order_id.
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlParameter[]
                {
                        new MySqlParameter("@request_str",  JsonConvert.SerializeObject(request)),
                        new MySqlParameter("@response_str", JsonConvert.SerializeObject(response)),
                        new MySqlParameter("@purchase_order_id",  reference),
                        new MySqlParameter("@sale_order_id",  sale_order_id),
                        new MySqlParameter("@source",  "Merch Fedex")
                }, CommandType.Text);
                return response;
            }
            catch (System.Web.Services.Protocols.SoapException se)
            {
                string message = (!System.String.IsNullOrEmpty(se.Detail.InnerText) ? se.Detail.InnerText : se.Message);
                throw new System.Exception(message);
            }
            catch (System.Net.WebException ex)
            {
                throw new System.Exception(ex.Message);
            }
            catch (System.Exception ex)
            {
                throw ex;
            }
        }


        /// <summary>
        /// Builds a carta porte payload for a shipment from the warehouse to the customer and posts
        /// it as JSON to the URL in the FedexCartaPorteUrl setting. It returns true only when the
        /// response JSON has a "status" of "200". Any exception while building, sending or parsing
        /// is logged to pcg_request with its message and turned into false. A status other than
        /// "200" also returns false, but without a log row.
        /// </summary>
        public bool CreaCartaPorte (DataRow origen, DataRow destino, DataRow producto, String sale_order_id, String reference, String tracking_number) 
        {
            try
            {
                // The sender uses origen only for warehouse_id. Its name, tax identifiers and
                // residence are literals, and the station and departure fields are sent empty.
                Destino remitente = new Destino
                {
                    IdOrigen = origen["warehouse_id"].ToString(),
                    NombreRemitente = "COMERCIALIZADORA DEMO",
                    RfcRemitente = "AAA010101AAA",
                    NumRegIdTrib = "AAA010101AAA",
                    ResidenciaFiscal = "MEX",
                    NumEstacion = "",
                    NombreEstacion = "",
                    FechaHoraSalida = ""
                };

                // The sender address is a literal street with zero codes for exterior, interior,
                // colonia and municipio. Only the state and postal code come from origen, through
                // its state_2 and zipcode_2 columns. int.Parse turns "01234" into 1234, and an
                // empty or non-numeric value throws, ending in the catch below.
                Domicilio dom_remitente = new Domicilio
                {
                    Calle = "Calle Ejemplo 100 Parque Industrial",
                    NumeroExterior = 0,
                    NumeroInterior = 0,
                    Colonia = 0,
                    Localidad = "",
                    Referencia = "",
                    Municipio = 0,
                    Estado = origen["state_2"].ToString(),
                    Pais = "MEX",
                    CodigoPostal = int.Parse(origen["zipcode_2"].ToString())
                };

                // The destination uses the order's sale_order_id column as its id and the shipping
                // recipient as its name. Its tax identifiers are literals.
                Destino destinatario = new Destino
                {
                    IdOrigen = destino["sale_order_id"].ToString(),
                    NombreDestinatario = destino["shipping_recipient"].ToString(),
                    RfcDestinatario = "XAXX010101000",
                    NumRegIdTrib = "XAXX010101000",
                    ResidenciaFiscal = "MEX",
                    NumEstacion = "",
                    NombreEstacion = "",
                    FechaHoraSalida = ""
                };
                String calle = destino["shipping_address1"].ToString() + " " + destino["shipping_address2"].ToString();
                if (calle.Length > 100)
                {
                    calle = calle.Substring(0, 100);
                }
                // The destination state and postal code come from destino's state and zipcode
                // columns, which the SOAP methods do not read. The postal code follows the same
                // int.Parse rule as the sender's.
                Domicilio dom_destinatario = new Domicilio
                {
                    Calle = calle,
                    NumeroExterior =  0,
                    NumeroInterior = 0,
                    Colonia =  0,
                    Localidad = "",
                    Referencia = "",
                    Municipio =  0,
                    Estado = destino["state"].ToString(),
                    Pais = "MEX",
                    CodigoPostal = int.Parse(destino["zipcode"].ToString())
                };

                // Each Ubicacion sets only one of Origen or Destino, together with its address.
                // Origin is added to the list first and destination second.
                Ubicacion ubi_origen = new Ubicacion
                {
                    Origen = remitente,
                    Domicilio = dom_remitente
                };
                Ubicacion ubi_destino = new Ubicacion
                {
                    Destino = destinatario,
                    Domicilio = dom_destinatario
                };

                Ubicaciones ubicaciones = new Ubicaciones();
                ubicaciones.Ubicacion = new List<Ubicacion>();
                ubicaciones.Ubicacion.Add(ubi_origen);
                ubicaciones.Ubicacion.Add(ubi_destino);

                // One goods entry covers the whole order. Quantity is destino's quantity parsed as
                // an int, and category_id must also parse as an int. Weight and value are passed
                // as the raw column strings from producto weight and destino total_cost_tax_inc.
                // Unit, packaging codes and currency are fixed literals.
                Mercancia mercancia = new Mercancia()
                {
                    BienesTransp = int.Parse(producto["category_id"].ToString()),
                    Descripcion = producto["product_name"].ToString(),
                    Cantidad = int.Parse(destino["quantity"].ToString()),
                    ClaveUnidad = "H87",
                    Unidad = "Piezas",
                    Dimensiones = "",
                    MaterialPeligroso = "",
                    CveMaterialPeligroso = "",
                    Embalaje = "4G",
                    DescripEmbalaje = "Cajas de Cartón",
                    PesoEnKg = producto["weight"].ToString(),
                    ValorMercancia = destino["total_cost_tax_inc"].ToString(),
                    Moneda = "MXN",
                    FraccionArancelaria = "",
                    UuidComercioExt = ""

                };

                Mercancias mercancias = new Mercancias();
                // The total goods count repeats the order quantity. A quantity of 4 gives
                // NumTotalMercancias 4 and one Mercancia with Cantidad 4.
                mercancias.NumTotalMercancias = int.Parse(destino["quantity"].ToString());
                mercancias.Mercancia = new List<Mercancia>();
                mercancias.Mercancia.Add(mercancia);

                // The tracking_number passed in becomes the Guia the payload refers to. Nothing
                // here checks that it exists.
                CustomerCartaPorteFdx _carta = new CustomerCartaPorteFdx();
                _carta.Guia = tracking_number;
                _carta.Ubicaciones = ubicaciones;
                _carta.Mercancias = mercancias;

                // The wrapper carries an empty comment and the carta porte, and it is the object
                // serialized for the request body.
                AtributosEnvioCartaPorteFedex atributos = new AtributosEnvioCartaPorteFedex();
                atributos.Comment = "";
                atributos.CustomerCartaPorteFdx = _carta;


                // The endpoint URL comes from application settings. A new client and request are
                // created on every call.
                var client = new RestClient(Properties.Settings.Default.FedexCartaPorteUrl);
                // An empty resource with POST sends the request to the base URL itself.
                var request = new RestRequest("", Method.POST, DataFormat.Json);

                request.AddHeader("cache-control", "no-cache");
                // Json.NET serializes the payload before it is handed to AddJsonBody.
                request.AddJsonBody(JsonConvert.SerializeObject(atributos));

                // RestSharp's Execute reports transport and HTTP failures through the response
                // object instead of throwing. The outcome is therefore judged only from the body
                // parsed below.
                IRestResponse response = client.Execute(request);

                String content = response.Content;
                JObject jObject = new JObject();
                // JObject.Parse throws on empty or non-JSON content, for example after a failed
                // connection with no body. That sends control to the catch, which returns false.
                // The empty JObject created just before is simply replaced.
                jObject = JObject.Parse(content);

                // The "status" token is cast to a string, so a JSON number 200 and the string
                // "200" both match. A missing token yields null and gives false.
                string success = (string)jObject.SelectToken("status");
                if (success == "200")
                {
                    return true; //exito
                }
                else
                {
                    return false; //error
                }
            }
            catch (Exception ex)
            {
                // Every exception is logged as a message prefix followed by ex.Message, with an
                // empty response column and a source label that sets these rows apart from the
                // SOAP ones. If this insert throws, that exception escapes the method.
                clsConexion conexion = new clsConexion();
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlParameter[]
                {
                        new MySqlParameter("@request_str",  "Error al serializar Carta porte" + ex.Message),
                        new MySqlParameter("@response_str", ""),
                        new MySqlParameter("@purchase_order_id",  reference),
                        new MySqlParameter("@sale_order_id",  sale_order_id),
                        new MySqlParameter("@source",  "Merch Fedex - Carta Porte")
                }, CommandType.Text);

                return false; //error
            }
        }


        /// <summary>
        /// Mirror of CreaCartaPorte for the return leg. The customer from destino becomes the
        /// origin location, and the warehouse from origen becomes the destination. The goods entry,
        /// endpoint, status check and error logging are the same as in the outbound method.
        /// </summary>
        public bool CreaCartaPorteReturn(DataRow origen, DataRow destino, DataRow producto, String sale_order_id, String reference, String tracking_number)
        {
            try
            {
                // The customer is the sender here, keyed by the order's sale_order_id, with the
                // literal tax identifiers that the outbound method gives the recipient.
                Destino remitente = new Destino
                {
                    IdOrigen = destino["sale_order_id"].ToString(),
                    NombreRemitente = destino["shipping_recipient"].ToString(),
                    RfcRemitente = "XAXX010101000",
                    NumRegIdTrib = "XAXX010101000",
                    ResidenciaFiscal = "MEX",
                    NumEstacion = "",
                    NombreEstacion = "",
                    FechaHoraSalida = ""
                };
                // Same join and 100-character cut as the outbound street.
                String calle = destino["shipping_address1"].ToString() + " " + destino["shipping_address2"].ToString();
                if (calle.Length > 100)
                {
                    calle = calle.Substring(0, 100);
                }
                Domicilio dom_remitente = new Domicilio
                {
                    Calle = calle,
                    NumeroExterior = 0,
                    NumeroInterior = 0,
                    Colonia = 0,
                    Localidad = "",
                    Referencia = "",
                    Municipio = 0,
                    Estado = destino["state"].ToString(),
                    Pais = "MEX",
                    CodigoPostal = int.Parse(destino["zipcode"].ToString())
                };

                // The warehouse is the recipient. It keeps its warehouse_id and the literal name
                // and tax identifiers.
                Destino destinatario = new Destino
                {
                    IdOrigen = origen["warehouse_id"].ToString(),
                    NombreDestinatario =   "COMERCIALIZADORA DEMO",
                    RfcDestinatario = "AAA010101AAA",
                    NumRegIdTrib = "AAA010101AAA",
                    ResidenciaFiscal = "MEX",
                    NumEstacion = "",
                    NombreEstacion = "",
                    FechaHoraSalida = ""
                };

                // The warehouse address is the same literal street, with state and postal code
                // from state_2 and zipcode_2.
                Domicilio dom_destinatario = new Domicilio
                {
                    Calle = "Calle Ejemplo 100 Parque Industrial",
                    NumeroExterior = 0,
                    NumeroInterior = 0,
                    Colonia = 0,
                    Localidad = "",
                    Referencia = "",
                    Municipio = 0,
                    Estado = origen["state_2"].ToString(),
                    Pais = "MEX",
                    CodigoPostal = int.Parse(origen["zipcode_2"].ToString())
                };

                // The list order stays origin first, destination second. The swap comes from which
                // row feeds each Ubicacion, not from the order.
                Ubicacion ubi_origen = new Ubicacion
                {
                    Origen = remitente,
                    Domicilio = dom_remitente
                };
                Ubicacion ubi_destino = new Ubicacion
                {
                    Destino = destinatario,
                    Domicilio = dom_destinatario
                };

                Ubicaciones ubicaciones = new Ubicaciones();
                ubicaciones.Ubicacion = new List<Ubicacion>();
                ubicaciones.Ubicacion.Add(ubi_origen);
                ubicaciones.Ubicacion.Add(ubi_destino);

                // The goods entry is built from producto and destino exactly as in the outbound
                // method, so the same columns must parse.
                Mercancia mercancia = new Mercancia()
                {
                    BienesTransp = int.Parse(producto["category_id"].ToString()),
                    Descripcion = producto["product_name"].ToString(),
                    Cantidad = int.Parse(destino["quantity"].ToString()),
                    ClaveUnidad = "H87",
                    Unidad = "Piezas",
                    Dimensiones = "",
                    MaterialPeligroso = "",
                    CveMaterialPeligroso = "",
                    Embalaje = "4G",
                    DescripEmbalaje = "Cajas de Cartón",
                    PesoEnKg = producto["weight"].ToString(),
                    ValorMercancia = destino["total_cost_tax_inc"].ToString(),
                    Moneda = "MXN",
                    FraccionArancelaria = "",
                    UuidComercioExt = ""

                };

                Mercancias mercancias = new Mercancias();
                mercancias.NumTotalMercancias = int.Parse(destino["quantity"].ToString());
                mercancias.Mercancia = new List<Mercancia>();
                mercancias.Mercancia.Add(mercancia);

                CustomerCartaPorteFdx _carta = new CustomerCartaPorteFdx();
                _carta.Guia = tracking_number;
                _carta.Ubicaciones = ubicaciones;
                _carta.Mercancias = mercancias;

                AtributosEnvioCartaPorteFedex atributos = new AtributosEnvioCartaPorteFedex();
                atributos.Comment = "";
                atributos.CustomerCartaPorteFdx = _carta;


                // Posts to the same configured endpoint as the outbound method.
                var client = new RestClient(Properties.Settings.Default.FedexCartaPorteUrl);
                var request = new RestRequest("", Method.POST, DataFormat.Json);

                request.AddHeader("cache-control", "no-cache");
                request.AddJsonBody(JsonConvert.SerializeObject(atributos));

                IRestResponse response = client.Execute(request);

                String content = response.Content;
                JObject jObject = new JObject();
                jObject = JObject.Parse(content);

                string success = (string)jObject.SelectToken("status");
                // Same success rule: only a "status" of "200" returns true.
                if (success == "200")
                {
                    return true; //exito
                }
                else
                {
                    return false; //error
                }
            }
            catch (Exception ex)
            {
                // Rows from both carta porte methods share one source label and message prefix.
                // Only sale_order_id and reference tell them apart in pcg_request.
                clsConexion conexion = new clsConexion();
                conexion.EjecutaConsulta("INSERT INTO pcg_request (request_str, response_str, purchase_order_id, sale_order_id, date_created, source) VALUES (@request_str, @response_str, @purchase_order_id, @sale_order_id, NOW(), @source)", new MySqlParameter[]
                {
                        new MySqlParameter("@request_str",  "Error al serializar Carta porte" + ex.Message),
                        new MySqlParameter("@response_str", ""),
                        new MySqlParameter("@purchase_order_id",  reference),
                        new MySqlParameter("@sale_order_id",  sale_order_id),
                        new MySqlParameter("@source",  "Merch Fedex - Carta Porte")
                }, CommandType.Text);

                return false; //error
            }
        }
    }
}
