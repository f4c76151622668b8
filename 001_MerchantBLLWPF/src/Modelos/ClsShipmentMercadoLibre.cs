/*
 * Describes the JSON shape of a marketplace shipment so Newtonsoft.Json can deserialize it into
 * ClsShipmentMercadoLibre and its nested classes. Each JsonProperty attribute ties a snake_case
 * JSON key to a PascalCase property, and a key the payload doesn't carry leaves the property at
 * its default. The root object holds the nested objects, and several small classes are shared:
 * ErAddress serves both sender and receiver, City serves every named place inside an address, and
 * Buffering and EstimatedDelivery serve several dates in the shipping option. No type carries
 * logic, so all behaviour comes from the serializer's rules for each declared type.
 */
using System;
using Newtonsoft.Json;

namespace MerchantBLLWPF.Modelos
{
    // Clase principal que representa el envío
    public class ClsShipmentMercadoLibre
    {
        /// <summary>
        /// Array kept in payload order and null when the key is absent; each entry pairs a status
        /// with its substatus at one date.
        /// </summary>
        [JsonProperty("substatus_history")]
        public SubstatusHistory[] SubstatusHistory { get; set; }

        [JsonProperty("snapshot_packing")]
        public SnapshotPacking SnapshotPacking { get; set; }

        /// <summary>
        /// Non-nullable long: a JSON null here makes Newtonsoft.Json throw during deserialization,
        /// while a missing key just leaves 0.
        /// </summary>
        [JsonProperty("receiver_id")]
        public long ReceiverId { get; set; }

        /// <summary>
        /// BaseCost and OrderCost follow the same null rule as ReceiverId.
        /// </summary>
        [JsonProperty("base_cost")]
        public long BaseCost { get; set; }

        /// <summary>
        /// A single object, not an array like SubstatusHistory: it holds one date per lifecycle
        /// step.
        /// </summary>
        [JsonProperty("status_history")]
        public StatusHistory StatusHistory { get; set; }

        [JsonProperty("type")]
        public string Type { get; set; }

        /// <summary>
        /// Typed as object, so Newtonsoft.Json stores whatever token arrives (a JObject, JArray or
        /// JValue) or null, and the caller must inspect it before use.
        /// </summary>
        [JsonProperty("return_details")]
        public object ReturnDetails { get; set; }

        [JsonProperty("sender_id")]
        public long SenderId { get; set; }

        [JsonProperty("mode")]
        public string Mode { get; set; }

        [JsonProperty("order_cost")]
        public long OrderCost { get; set; }

        [JsonProperty("service_id")]
        public object ServiceId { get; set; }

        [JsonProperty("shipping_items")]
        public ShippingItem[] ShippingItems { get; set; }

        [JsonProperty("tracking_number")]
        public string TrackingNumber { get; set; }

        [JsonProperty("cost_components")]
        public CostComponents CostComponents { get; set; }

        [JsonProperty("id")]
        public long Id { get; set; }

        [JsonProperty("tracking_method")]
        public string TrackingMethod { get; set; }

        /// <summary>
        /// Non-nullable DateTimeOffset: a JSON null throws during deserialization, and an absent
        /// key leaves DateTimeOffset.MinValue.
        /// </summary>
        [JsonProperty("last_updated")]
        public DateTimeOffset LastUpdated { get; set; }

        /// <summary>
        /// Untyped element array: each entry keeps the raw token, so string items come back as
        /// JValue objects rather than strings.
        /// </summary>
        [JsonProperty("items_types")]
        public object[] ItemsTypes { get; set; }

        [JsonProperty("comments")]
        public object Comments { get; set; }

        [JsonProperty("substatus")]
        public string Substatus { get; set; }

        [JsonProperty("date_created")]
        public DateTimeOffset DateCreated { get; set; }

        /// <summary>
        /// Kept as object rather than DateTimeOffset, so a null or absent date is accepted, and a
        /// present value arrives as a token, not a DateTimeOffset.
        /// </summary>
        [JsonProperty("date_first_printed")]
        public object DateFirstPrinted { get; set; }

        [JsonProperty("created_by")]
        public string CreatedBy { get; set; }

        [JsonProperty("application_id")]
        public object ApplicationId { get; set; }

        [JsonProperty("shipping_option")]
        public ShippingOption ShippingOption { get; set; }

        [JsonProperty("tags")]
        public object[] Tags { get; set; }

        /// <summary>
        /// Same ErAddress type as ReceiverAddress, so any field added to ErAddress appears in both
        /// addresses.
        /// </summary>
        [JsonProperty("sender_address")]
        public ErAddress SenderAddress { get; set; }

        /// <summary>
        /// Every Sibling field is object, so this nested object accepts null in all its keys.
        /// </summary>
        [JsonProperty("sibling")]
        public Sibling Sibling { get; set; }

        [JsonProperty("return_tracking_number")]
        public object ReturnTrackingNumber { get; set; }

        [JsonProperty("site_id")]
        public string SiteId { get; set; }

        [JsonProperty("carrier_info")]
        public object CarrierInfo { get; set; }

        [JsonProperty("market_place")]
        public string MarketPlace { get; set; }

        [JsonProperty("receiver_address")]
        public ErAddress ReceiverAddress { get; set; }

        [JsonProperty("customer_id")]
        public object CustomerId { get; set; }

        [JsonProperty("order_id")]
        public long OrderId { get; set; }

        [JsonProperty("status")]
        public string Status { get; set; }

        [JsonProperty("logistic_type")]
        public string LogisticType { get; set; }
    }

    // Clase para costos de componentes
    public class CostComponents
    {
        /// <summary>
        /// All five components are non-nullable longs, so a JSON null in any of them throws, as
        /// with ReceiverId.
        /// </summary>
        [JsonProperty("loyal_discount")]
        public long LoyalDiscount { get; set; }

        [JsonProperty("special_discount")]
        public long SpecialDiscount { get; set; }

        [JsonProperty("compensation")]
        public long Compensation { get; set; }

        [JsonProperty("gap_discount")]
        public long GapDiscount { get; set; }

        [JsonProperty("ratio")]
        public long Ratio { get; set; }
    }

    // Clase para información del remitente y destinatario
    public class ErAddress
    {
        /// <summary>
        /// Country, City, Municipality, State and Neighborhood all use City, which keeps only a
        /// name and a string id, unlike the long? Id of the address itself.
        /// </summary>
        [JsonProperty("country")]
        public City Country { get; set; }

        [JsonProperty("address_line")]
        public string AddressLine { get; set; }

        /// <summary>
        /// Null when absent, otherwise the array in payload order.
        /// </summary>
        [JsonProperty("types")]
        public string[] Types { get; set; }

        [JsonProperty("agency")]
        public Agency Agency { get; set; }

        [JsonProperty("city")]
        public City City { get; set; }

        [JsonProperty("geolocation_type")]
        public string GeolocationType { get; set; }

        /// <summary>
        /// A null latitude throws and an absent one leaves 0; Longitude behaves the same.
        /// </summary>
        [JsonProperty("latitude")]
        public decimal Latitude { get; set; }

        [JsonProperty("municipality")]
        public City Municipality { get; set; }

        [JsonProperty("street_name")]
        public string StreetName { get; set; }

        [JsonProperty("zip_code")]
        public string ZipCode { get; set; }

        [JsonProperty("geolocation_source")]
        public string GeolocationSource { get; set; }
        /// <summary>
        /// NullValueHandling.Ignore skips a JSON null on reading and omits the key when writing a
        /// null value; the other string fields here write an explicit null instead.
        /// </summary>
        [JsonProperty("delivery_preference", NullValueHandling = NullValueHandling.Ignore)]
        public string DeliveryPreference { get; set; }

        [JsonProperty("intersection")]
        public object Intersection { get; set; }

        [JsonProperty("street_number")]
        public string StreetNumber { get; set; }

        /// <summary>
        /// Same null handling as DeliveryPreference.
        /// </summary>
        [JsonProperty("receiver_name", NullValueHandling = NullValueHandling.Ignore)]
        public string ReceiverName { get; set; }

        [JsonProperty("comment")]
        public string Comment { get; set; }

        /// <summary>
        /// Nullable, unlike the long ids of the shipment, so a null id deserializes to null instead
        /// of throwing.
        /// </summary>
        [JsonProperty("id")]
        public long? Id { get; set; }

        [JsonProperty("state")]
        public City State { get; set; }

        [JsonProperty("neighborhood")]
        public City Neighborhood { get; set; }

        /// <summary>
        /// Nullable, so a null or absent timestamp yields null rather than throwing.
        /// </summary>
        [JsonProperty("geolocation_last_updated")]
        public DateTimeOffset? GeolocationLastUpdated { get; set; }

        [JsonProperty("receiver_phone")]
        public object ReceiverPhone { get; set; }

        [JsonProperty("longitude")]
        public decimal Longitude { get; set; }

        [JsonProperty("scoring")]
        public object Scoring { get; set; }

        [JsonProperty("location_id")]
        public object LocationId { get; set; }
    }

    // Clase para información de la agencia de envío
    public class Agency
    {
        /// <summary>
        /// Non-nullable long, so a null carrier id inside an agency throws.
        /// </summary>
        [JsonProperty("carrier_id")]
        public long CarrierId { get; set; }

        [JsonProperty("phone")]
        public string Phone { get; set; }

        [JsonProperty("agency_id")]
        public string AgencyId { get; set; }

        [JsonProperty("description")]
        public string Description { get; set; }

        [JsonProperty("type")]
        public string Type { get; set; }

        [JsonProperty("open_hours")]
        public string OpenHours { get; set; }
    }

    // Clase para información de ciudad y estado
    public class City
    {
        [JsonProperty("name")]
        public string Name { get; set; }

        /// <summary>
        /// A string, so both numeric and text ids read without error.
        /// </summary>
        [JsonProperty("id")]
        public string Id { get; set; }
    }

    // Clase para artículos de envío
    public class ShippingItem
    {
        [JsonProperty("domain_id")]
        public object DomainId { get; set; }

        [JsonProperty("quantity")]
        public long Quantity { get; set; }

        [JsonProperty("dimensions_source")]
        public DimensionsSource DimensionsSource { get; set; }

        [JsonProperty("description")]
        public string Description { get; set; }

        [JsonProperty("id")]
        public string Id { get; set; }

        /// <summary>
        /// Dimensions arrive as one string, not a structured object, and nothing here splits it.
        /// </summary>
        [JsonProperty("dimensions")]
        public string Dimensions { get; set; }
    }

    // Clase para origen de dimensiones
    public class DimensionsSource
    {
        [JsonProperty("origin")]
        public string Origin { get; set; }

        [JsonProperty("id")]
        public string Id { get; set; }
    }

    // Clase para opciones de envío
    public class ShippingOption
    {
        [JsonProperty("processing_time")]
        public object ProcessingTime { get; set; }

        /// <summary>
        /// Cost and ListCost are separate non-nullable longs with the same null rule as ReceiverId.
        /// </summary>
        [JsonProperty("cost")]
        public long Cost { get; set; }

        /// <summary>
        /// EstimatedScheduleLimit, Buffering and EstimatedHandlingLimit share the Buffering class,
        /// whose nullable Date accepts null.
        /// </summary>
        [JsonProperty("estimated_schedule_limit")]
        public Buffering EstimatedScheduleLimit { get; set; }

        [JsonProperty("shipping_method_id")]
        public long ShippingMethodId { get; set; }

        /// <summary>
        /// EstimatedDeliveryFinal, EstimatedDeliveryLimit and EstimatedDeliveryExtended share
        /// EstimatedDelivery, whose Date is not nullable, so a null date inside any of them throws.
        /// </summary>
        [JsonProperty("estimated_delivery_final")]
        public EstimatedDelivery EstimatedDeliveryFinal { get; set; }

        [JsonProperty("buffering")]
        public Buffering Buffering { get; set; }

        [JsonProperty("list_cost")]
        public long ListCost { get; set; }

        [JsonProperty("estimated_delivery_limit")]
        public EstimatedDelivery EstimatedDeliveryLimit { get; set; }

        [JsonProperty("delivery_promise")]
        public string DeliveryPromise { get; set; }

        [JsonProperty("delivery_type")]
        public string DeliveryType { get; set; }

        [JsonProperty("estimated_handling_limit")]
        public Buffering EstimatedHandlingLimit { get; set; }

        /// <summary>
        /// A nested object with its own Offset object, distinct from the long offset in
        /// EstimatedDelivery.
        /// </summary>
        [JsonProperty("estimated_delivery_time")]
        public EstimatedDeliveryTime EstimatedDeliveryTime { get; set; }

        [JsonProperty("name")]
        public string Name { get; set; }

        [JsonProperty("id")]
        public object Id { get; set; }

        [JsonProperty("estimated_delivery_extended")]
        public EstimatedDelivery EstimatedDeliveryExtended { get; set; }

        [JsonProperty("currency_id")]
        public string CurrencyId { get; set; }
    }

    // Clase para información de buffering
    public class Buffering
    {
        /// <summary>
        /// Nullable, so a null date gives null; every property that reuses Buffering shares this
        /// behaviour.
        /// </summary>
        [JsonProperty("date")]
        public DateTimeOffset? Date { get; set; }
    }

    // Clase para fechas de entrega estimadas
    public class EstimatedDelivery
    {
        [JsonProperty("date")]
        public DateTimeOffset Date { get; set; }

        /// <summary>
        /// The JSON key "offset" maps to a long here but to the Offset class inside
        /// EstimatedDeliveryTime, so each parent decides the expected shape.
        /// </summary>
        [JsonProperty("offset")]
        public long Offset { get; set; }
    }

    // Clase para tiempo de entrega estimado
    public class EstimatedDeliveryTime
    {
        [JsonProperty("date")]
        public DateTimeOffset Date { get; set; }

        /// <summary>
        /// Non-nullable: a null throws, and an absent key leaves DateTimeOffset.MinValue, like Date
        /// above.
        /// </summary>
        [JsonProperty("pay_before")]
        public DateTimeOffset PayBefore { get; set; }

        [JsonProperty("schedule")]
        public object Schedule { get; set; }

        [JsonProperty("unit")]
        public string Unit { get; set; }

        /// <summary>
        /// An object with its own date and shipping value, unlike EstimatedDelivery.Offset, which
        /// is a plain number.
        /// </summary>
        [JsonProperty("offset")]
        public Offset Offset { get; set; }

        [JsonProperty("shipping")]
        public long Shipping { get; set; }

        [JsonProperty("time_frame")]
        public TimeFrame TimeFrame { get; set; }

        [JsonProperty("handling")]
        public long Handling { get; set; }

        [JsonProperty("type")]
        public string Type { get; set; }
    }

    // Clase para offset
    public class Offset
    {
        [JsonProperty("date")]
        public DateTimeOffset Date { get; set; }

        [JsonProperty("shipping")]
        public long Shipping { get; set; }
    }

    // Clase para marco de tiempo
    public class TimeFrame
    {
        /// <summary>
        /// From and To are object, so any token or null is accepted.
        /// </summary>
        [JsonProperty("from")]
        public object From { get; set; }

        [JsonProperty("to")]
        public object To { get; set; }
    }

    // Clase para información de sibling
    public class Sibling
    {
        [JsonProperty("reason")]
        public object Reason { get; set; }

        [JsonProperty("sibling_id")]
        public object SiblingId { get; set; }

        [JsonProperty("description")]
        public object Description { get; set; }

        [JsonProperty("source")]
        public object Source { get; set; }

        [JsonProperty("date_created")]
        public object DateCreated { get; set; }

        [JsonProperty("last_updated")]
        public object LastUpdated { get; set; }
    }

    // Clase para snapshot packing
    public class SnapshotPacking
    {
        [JsonProperty("snapshot_id")]
        public object SnapshotId { get; set; }

        /// <summary>
        /// A string, while SnapshotId beside it is kept as a raw token.
        /// </summary>
        [JsonProperty("pack_hash")]
        public string PackHash { get; set; }
    }

    // Clase para status history
    public class StatusHistory
    {
        /// <summary>
        /// These object-typed dates accept null; a present value comes back as a token, not a
        /// DateTimeOffset.
        /// </summary>
        [JsonProperty("date_shipped")]
        public object DateShipped { get; set; }

        [JsonProperty("date_returned")]
        public object DateReturned { get; set; }

        [JsonProperty("date_delivered")]
        public object DateDelivered { get; set; }

        [JsonProperty("date_first_visit")]
        public object DateFirstVisit { get; set; }

        [JsonProperty("date_not_delivered")]
        public object DateNotDelivered { get; set; }

        [JsonProperty("date_cancelled")]
        public object DateCancelled { get; set; }

        /// <summary>
        /// DateHandling and DateReadyToShip are the only non-nullable dates in StatusHistory, so a
        /// null in either throws.
        /// </summary>
        [JsonProperty("date_handling")]
        public DateTimeOffset DateHandling { get; set; }

        [JsonProperty("date_ready_to_ship")]
        public DateTimeOffset DateReadyToShip { get; set; }
    }

    // Clase para substatus history
    public class SubstatusHistory
    {
        /// <summary>
        /// Non-nullable, so each history entry must carry a date or deserialization throws.
        /// </summary>
        [JsonProperty("date")]
        public DateTimeOffset Date { get; set; }

        [JsonProperty("substatus")]
        public string Substatus { get; set; }

        [JsonProperty("status")]
        public string Status { get; set; }
    }
}
