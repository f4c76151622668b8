namespace MerchantBLLWPF.wsFedexRate
{
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum AdditionalLabelsType
    {
        BROKER,
        CONSIGNEE,
        CUSTOMS,
        DESTINATION,
        MANIFEST,
        ORIGIN,
        RECIPIENT,
        SHIPPER,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum AlcoholRecipientType
    {
        CONSUMER,
        LICENSEE,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum AncillaryFeeAndTaxType
    {
        CLEARANCE_ENTRY_FEE,
        GOODS_AND_SERVICES_TAX,
        HARMONIZED_SALES_TAX,
        OTHER,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum B13AFilingOptionType
    {
        FEDEX_TO_STAMP,
        FILED_ELECTRONICALLY,
        MANUALLY_ATTACHED,
        NOT_REQUIRED,
        SUMMARY_REPORTING,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum BarcodeSymbologyType
    {
        CODABAR,
        CODE128,
        CODE128B,
        CODE128C,
        CODE128_WIDEBAR,
        CODE39,
        CODE93,
        I2OF5,
        MANUAL,
        PDF417,
        POSTNET,
        QR_CODE,
        UCC128,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum BatteryMaterialType
    {
        LITHIUM_ION,
        LITHIUM_METAL,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum BatteryPackingType
    {
        CONTAINED_IN_EQUIPMENT,
        PACKED_WITH_EQUIPMENT,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum BatteryRegulatorySubType
    {
        IATA_SECTION_II,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum BrokerType
    {
        EXPORT,
        IMPORT,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CarrierCodeType
    {
        FDXC,
        FDXE,
        FDXG,
        FXCC,
        FXFR,
        FXSP,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum ChargeBasisLevelType
    {
        CURRENT_PACKAGE,
        SUM_OF_PACKAGES,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum ClearanceBrokerageType
    {
        BROKER_INCLUSIVE,
        BROKER_INCLUSIVE_NON_RESIDENT_IMPORTER,
        BROKER_SELECT,
        BROKER_SELECT_NON_RESIDENT_IMPORTER,
        BROKER_UNASSIGNED,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CodAddTransportationChargeBasisType
    {
        COD_SURCHARGE,
        NET_CHARGE,
        NET_FREIGHT,
        TOTAL_CUSTOMER_CHARGE,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CodCollectionType
    {
        ANY,
        CASH,
        GUARANTEED_FUNDS,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CodReturnReferenceIndicatorType
    {
        INVOICE,
        PO,
        REFERENCE,
        TRACKING,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CommitmentDelayType
    {
        HOLIDAY,
        NON_WORKDAY,
        NO_CITY_DELIVERY,
        NO_HOLD_AT_LOCATION,
        NO_LOCATION_DELIVERY,
        NO_SERVICE_AREA_DELIVERY,
        NO_SERVICE_AREA_SPECIAL_SERVICE_DELIVERY,
        NO_SPECIAL_SERVICE_DELIVERY,
        NO_ZIP_DELIVERY,
        WEEKEND,
        WEEKEND_SPECIAL,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CommodityPurposeType
    {
        BUSINESS,
        CONSUMER,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum ConsolidationType
    {
        INTERNATIONAL_DISTRIBUTION_FREIGHT,
        INTERNATIONAL_ECONOMY_DISTRIBUTION,
        INTERNATIONAL_GROUND_DISTRIBUTION,
        INTERNATIONAL_PRIORITY_DISTRIBUTION,
        TRANSBORDER_DISTRIBUTION,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CustomDeliveryWindowType
    {
        AFTER,
        BEFORE,
        BETWEEN,
        ON,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CustomLabelCoordinateUnits
    {
        MILS,
        PIXELS,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CustomerImageUsageType
    {
        LETTER_HEAD,
        SIGNATURE,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CustomerReferenceType
    {
        BILL_OF_LADING,
        CUSTOMER_REFERENCE,
        DEPARTMENT_NUMBER,
        ELECTRONIC_PRODUCT_CODE,
        INTRACOUNTRY_REGULATORY_REFERENCE,
        INVOICE_NUMBER,
        PACKING_SLIP_NUMBER,
        P_O_NUMBER,
        RMA_ASSOCIATION,
        SHIPMENT_INTEGRITY,
        STORE_NUMBER,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CustomerSpecifiedLabelGenerationOptionType
    {
        CONTENT_ON_SHIPPING_LABEL_ONLY,
        CONTENT_ON_SHIPPING_LABEL_PREFERRED,
        CONTENT_ON_SUPPLEMENTAL_LABEL_ONLY,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum CustomsOptionType
    {
        COURTESY_RETURN_LABEL,
        EXHIBITION_TRADE_SHOW,
        FAULTY_ITEM,
        FOLLOWING_REPAIR,
        FOR_REPAIR,
        ITEM_FOR_LOAN,
        OTHER,
        REJECTED,
        REPLACEMENT,
        TRIAL,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DangerousGoodsAccessibilityType
    {
        ACCESSIBLE,
        INACCESSIBLE,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DangerousGoodsPackingOptionType
    {
        OVERPACK,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DayOfWeekType
    {
        FRI,
        MON,
        SAT,
        SUN,
        THU,
        TUE,
        WED,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DelayLevelType
    {
        CITY,
        COUNTRY,
        LOCATION,
        POSTAL_CODE,
        SERVICE_AREA,
        SERVICE_AREA_SPECIAL_SERVICE,
        SPECIAL_SERVICE,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DelayPointType
    {
        BROKER,
        DESTINATION,
        ORIGIN,
        ORIGIN_DESTINATION_PAIR,
        PROOF_OF_DELIVERY_POINT,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DestinationControlStatementType
    {
        DEPARTMENT_OF_COMMERCE,
        DEPARTMENT_OF_STATE,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DistanceUnits
    {
        KM,
        MI,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DocTabContentType
    {
        BARCODED,
        CUSTOM,
        MINIMUM,
        STANDARD,
        ZONE001,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DocTabZoneJustificationType
    {
        LEFT,
        RIGHT,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DocumentFormatOptionType
    {
        SUPPRESS_ADDITIONAL_LANGUAGES,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum DropoffType
    {
        BUSINESS_SERVICE_CENTER,
        DROP_BOX,
        REGULAR_PICKUP,
        REQUEST_COURIER,
        STATION,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum EMailNotificationRecipientType
    {
        BROKER,
        OTHER,
        RECIPIENT,
        SHIPPER,
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://fedex.com/ws/rate/v24")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")]
    public enum EdtRequestType
    {
        ALL,
        NONE,
    }
}
