-- Base tables of merchantdao (names and case as the code writes them).
CREATE TABLE `user` (
  user_id INT AUTO_INCREMENT PRIMARY KEY,
  email VARCHAR(255), pass VARCHAR(64), user_name VARCHAR(255), user_fullname VARCHAR(255), user_email VARCHAR(255),
  alpha INT DEFAULT 0, menu_quotation INT DEFAULT 0, menu_purchase INT DEFAULT 0, menu_container INT DEFAULT 0,
  menu_warehouse INT DEFAULT 0, menu_payment INT DEFAULT 0, menu_payment_edit INT DEFAULT 0,
  warehouse_changestock INT DEFAULT 0, warehouse_returns INT DEFAULT 0, product_publication_actions INT DEFAULT 0,
  printer1 INT DEFAULT 0, sales_invoicing INT DEFAULT 0, cs_returnlabels INT DEFAULT 0, order_movements INT DEFAULT 0
);
CREATE TABLE m_configuration (`name` VARCHAR(191) PRIMARY KEY, `value` TEXT, date_upd DATETIME);

-- Tables below: columns the SQL and the by-name reads use (schema-inventory section 8), plus the tables the
-- transfer, pay-note, accounts-payable and return modules write (transfer_detail, paynote_detail, paynote_status_tracking,
-- accounts_payable), the columns the views draw on (supplier contact data and type, sale_order_header.warehouse_id,
-- sale_order_detail.combination), those the sale order module writes (num_contenedor, freight/insurance cost, zoho ids)
-- and warehouse.state (read by the library's Liverpool and Redpack shipments).
CREATE TABLE `accounts_payable` (
  `ap_id` INT NOT NULL AUTO_INCREMENT,
  `invoice_nbr` VARCHAR(255),
  `invoice_date` DATETIME,
  `invoice_pdf` LONGTEXT,
  `invoice_xml` LONGTEXT,
  `extended_cost_tax_exc` DECIMAL(18,4),
  `source_id` INT,
  `source` VARCHAR(64),
  `supplier_id` INT,
  `paynote_id` INT,
  `current_status_id` INT,
  `user_id` INT,
  `date_created` DATETIME,
  PRIMARY KEY (`ap_id`)
);
CREATE TABLE `accounts_payable_status` (
  `accounts_payable_status_id` INT NOT NULL AUTO_INCREMENT,
  `accounts_payable_status_name` VARCHAR(255),
  PRIMARY KEY (`accounts_payable_status_id`)
);
CREATE TABLE `autofactura_request` (
  `date_created` DATETIME,
  `reference_order_number` VARCHAR(255),
  `request_str` LONGTEXT,
  `response_id` VARCHAR(64),
  `response_str` LONGTEXT,
  `sale_order_id` INT,
  `source` VARCHAR(255)
);
CREATE TABLE `bank_name` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `bank_id` INT,
  `bank_name` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE `bom` (
  `cbm` DECIMAL(18,4),
  `ckd_id` INT,
  `date_created` DATETIME,
  `product_id` INT,
  `quantity` DECIMAL(18,4),
  `user_id` INT
);
CREATE TABLE `carrier` (
  `carrier_id` INT NOT NULL AUTO_INCREMENT,
  `carrier_name` VARCHAR(255),
  PRIMARY KEY (`carrier_id`)
);
CREATE TABLE `channel` (
  `channel_id` INT NOT NULL AUTO_INCREMENT,
  `channel_name` VARCHAR(255),
  PRIMARY KEY (`channel_id`)
);
CREATE TABLE `comment_type` (
  `comment_type_id` INT NOT NULL AUTO_INCREMENT,
  `comment_type` VARCHAR(255),
  PRIMARY KEY (`comment_type_id`)
);
CREATE TABLE `company` (
  `company_id` INT NOT NULL AUTO_INCREMENT,
  `company_name` VARCHAR(255),
  PRIMARY KEY (`company_id`)
);
CREATE TABLE `container` (
  `container_id` INT NOT NULL AUTO_INCREMENT,
  `CBM` INT, -- whole cubic metres: ContainerForm saves and re-reads it as an Integer (Convert.ToInt32)
  `company_id` INT,
  `container_name` VARCHAR(255),
  `container_type_id` INT,
  `date_arrival` DATETIME,
  `date_created` DATETIME,
  `date_delivery` DATETIME,
  `date_production` DATETIME,
  `departure_city` VARCHAR(255),
  `nbr_pediment` VARCHAR(255),
  `status_id` INT,
  `user_id` INT,
  `warehouse_id` INT,
  PRIMARY KEY (`container_id`)
);
CREATE TABLE `container_expenses` (
  `concept` VARCHAR(255),
  `customs_entry_number` VARCHAR(255),
  `invoice` VARCHAR(255),
  `required_payment` VARCHAR(255),
  `supplier` VARCHAR(255)
);
CREATE TABLE `container_oc_product` (
  `container_id` INT,
  `m3_used` DECIMAL(18,4),
  `product_id` INT,
  `purchase_order_id` INT
);
CREATE TABLE `container_status` (
  `status_id` INT NOT NULL AUTO_INCREMENT,
  `status_name` VARCHAR(255),
  PRIMARY KEY (`status_id`)
);
CREATE TABLE `container_status_tracking` (
  `container_id` INT,
  `date_created` DATETIME,
  `status_id` INT,
  `user_id` INT
);
CREATE TABLE `container_type` (
  `container_type_id` INT NOT NULL AUTO_INCREMENT,
  `cbm_maximum` DECIMAL(18,4),
  `description` TEXT,
  PRIMARY KEY (`container_type_id`)
);
CREATE TABLE `customer` (
  `customer_id` INT NOT NULL AUTO_INCREMENT,
  `customer_address1` VARCHAR(255),
  `customer_address2` VARCHAR(255),
  `customer_address3` VARCHAR(255),
  `customer_name` VARCHAR(255),
  `customer_phone` VARCHAR(255),
  `customer_taxid` VARCHAR(32),
  `enable` INT,
  `grouptype` INT,
  PRIMARY KEY (`customer_id`)
);
CREATE TABLE `document_attachment` (
  `document_attachment_id` INT NOT NULL AUTO_INCREMENT,
  `container_id` INT,
  `document_encode` LONGTEXT,
  `document_name` VARCHAR(255),
  `document_type_ext` VARCHAR(255),
  PRIMARY KEY (`document_attachment_id`)
);
CREATE TABLE `extracciones_csv` (
  `advertencia` TEXT,
  `contenedor` VARCHAR(255),
  `date_created` DATETIME,
  `pedimento` VARCHAR(255),
  `product_id` VARCHAR(64),
  `quantity_instock` INT,
  `quantity_requested` INT,
  `sale_order_id` INT,
  `warehouse_name` VARCHAR(255)
);
CREATE TABLE `freeze_contenedores_armados` (
  `factura` VARCHAR(255),
  `fob_unitario_mxn` DECIMAL(18,4),
  `numero_pedimento` VARCHAR(255),
  `period` VARCHAR(16),
  `piezas_cargadas` DECIMAL(18,4),
  `proveedor` VARCHAR(255)
);
CREATE TABLE `gastos_extraordinarios` (
  `concepto` VARCHAR(255),
  `numero_factura` VARCHAR(255),
  `numero_pedimento` VARCHAR(255),
  `pago_requerido` DECIMAL(18,4),
  `proveedor` VARCHAR(255)
);
CREATE TABLE `import_expense_breakdown` (
  `customs_declaration_number` VARCHAR(255),
  `document_type_id` INT,
  `uuid` VARCHAR(255)
);
CREATE TABLE `invoice_detail` (
  `amount` DECIMAL(18,4),
  `amount_tax` DECIMAL(18,4),
  `code_supplier_serv` VARCHAR(255),
  `date_created` DATETIME,
  `date_modification` DATETIME,
  `date_sale` DATETIME,
  `description` TEXT,
  `discount` DECIMAL(18,4),
  `identification_number` VARCHAR(255),
  `invoice_id` INT,
  `is_sending` INT,
  `price_unitary` DECIMAL(18,4),
  `product_profitable` DECIMAL(18,4),
  `product_profitable_id` INT,
  `quantity` INT,
  `reference_order_number` VARCHAR(255),
  `sale_order_id` INT,
  `subtotal` DECIMAL(18,4),
  `unit` VARCHAR(255),
  `user_id` INT,
  `user_id_modification` INT
);
CREATE TABLE `invoice_header` (
  `invoice_id` INT NOT NULL AUTO_INCREMENT,
  `chanel_serie_id` INT,
  `concept` VARCHAR(255),
  `date_created` DATETIME,
  `date_modification` DATETIME,
  `date_sale` DATETIME,
  `date_stamped` DATETIME,
  `discount` DECIMAL(18,4),
  `document_type_id` INT,
  `invoice` VARCHAR(255),
  `rfc_client` VARCHAR(255),
  `sat_status` VARCHAR(64),
  `serie` VARCHAR(255),
  `subtotal` DECIMAL(18,4),
  `tax_16` DECIMAL(18,4),
  `total` DECIMAL(18,4),
  `user_id` INT,
  `user_id_modification` INT,
  `uuid` VARCHAR(255),
  `uuid_relationship` VARCHAR(255),
  PRIMARY KEY (`invoice_id`)
);
CREATE TABLE `invoice_info` (
  `date_created` DATETIME,
  `email` VARCHAR(255),
  `folio` VARCHAR(255),
  `invoice_date` DATETIME,
  `reference_order_number` VARCHAR(255),
  `sale_order_id` INT,
  `SAT_status` VARCHAR(64),
  `serie` VARCHAR(255),
  `type` VARCHAR(255),
  `UUID` VARCHAR(255)
);
CREATE TABLE `location` (
  `location_id` INT NOT NULL AUTO_INCREMENT,
  `active` INT,
  `barcode` VARCHAR(64),
  `is_return` INT,
  `is_scrap` INT,
  `location_name` VARCHAR(255),
  `location_type_id` INT,
  `pasillo` VARCHAR(16),
  `warehouse_id` INT,
  `x` VARCHAR(16),
  `y` VARCHAR(16),
  `z` VARCHAR(16),
  PRIMARY KEY (`location_id`)
);
CREATE TABLE `location_type` (
  `location_type_id` INT NOT NULL AUTO_INCREMENT,
  `location_type_name` VARCHAR(255),
  PRIMARY KEY (`location_type_id`)
);
CREATE TABLE `m_amazonitem` (
  `ASIN_1` VARCHAR(255),
  `listing-id` VARCHAR(255),
  `Precio` DECIMAL(18,4),
  `Sale_Price` DECIMAL(18,4),
  `SKU_del_vendedor` VARCHAR(255),
  `Titulo_del_producto` VARCHAR(255)
);
CREATE TABLE `m_amazonpayment` (
  `deposit-date` DATETIME,
  `order-id` VARCHAR(255),
  `total-amount` DECIMAL(18,4),
  `transaction-type` VARCHAR(255)
);
CREATE TABLE `m_claroshoporderitem` (
  `claroshop_order_number` VARCHAR(255),
  `cs_id` VARCHAR(64),
  `estatus` VARCHAR(64),
  `estatus_guia` VARCHAR(255),
  `guia` VARCHAR(255)
);
CREATE TABLE `m_Fac_Recibidas` (
  `AdjustedSubtotal` DECIMAL(18,4),
  `Folio` VARCHAR(255),
  `i_descripcion` VARCHAR(255),
  `i_iva` DECIMAL(18,4),
  `i_quantity` DECIMAL(18,4),
  `i_unitary_amount` DECIMAL(18,4),
  `IssuerName` VARCHAR(255),
  `Iva` DECIMAL(18,4),
  `PaymentState` VARCHAR(64),
  `Series` VARCHAR(255),
  `Total` DECIMAL(18,4),
  `UUID` VARCHAR(255)
);
CREATE TABLE `m_invoice_detail` (
  `m_invoice_detail_id` INT NOT NULL AUTO_INCREMENT,
  `amount` DECIMAL(18,4),
  `code_supplier_service` VARCHAR(255),
  `date_document` DATETIME,
  `description` TEXT,
  `discount` DECIMAL(18,4),
  `invoice_id` INT,
  `numberid` VARCHAR(255),
  `price_unitary` DECIMAL(18,4),
  `quantity` INT,
  `reference_order_number` VARCHAR(255),
  `sale_order_id` INT,
  `subtotal` DECIMAL(18,4),
  `total_price_tax_inc` DECIMAL(18,4),
  `unit` VARCHAR(255),
  `verified` INT,
  PRIMARY KEY (`m_invoice_detail_id`)
);
CREATE TABLE `m_invoice_header` (
  `m_invoice_header_id` INT NOT NULL AUTO_INCREMENT,
  `concept` VARCHAR(255),
  `date_stamped` DATETIME,
  `discount` DECIMAL(18,4),
  `document_type_id` INT,
  `invoice` VARCHAR(255),
  `rfc_client` VARCHAR(255),
  `sat_status` VARCHAR(64),
  `serie` VARCHAR(255),
  `subtotal` DECIMAL(18,4),
  `tax_16` DECIMAL(18,4),
  `total` DECIMAL(18,4),
  `uuid` VARCHAR(255),
  `uuid_relationship` VARCHAR(255),
  `verified` INT,
  PRIMARY KEY (`m_invoice_header_id`)
);
CREATE TABLE `m_linioitems` (
  `Name` VARCHAR(255),
  `Price` DECIMAL(18,4),
  `Sale_Price` DECIMAL(18,4),
  `Seller_Sku` VARCHAR(255),
  `Status` VARCHAR(255)
);
CREATE TABLE `m_linioorderitem` (
  `linio_oid` VARCHAR(255),
  `OrderItemId` VARCHAR(255),
  `OrderNumber` VARCHAR(255),
  `status_bloq` INT
);
CREATE TABLE `m_liniopayments` (
  `order_number` VARCHAR(255),
  `quantity` INT,
  `transaction_date` DATETIME,
  `transaction_type` VARCHAR(255)
);
CREATE TABLE `m_meliitems` (
  `base_price` DECIMAL(18,4),
  `category_id` VARCHAR(64),
  `item_id` VARCHAR(64),
  `listing_type_id` VARCHAR(64),
  `permalink` TEXT,
  `price` DECIMAL(18,4),
  `seller_custom_field` VARCHAR(255),
  `shipping_cost_discount` DECIMAL(18,4),
  `shipping_logistic_type` VARCHAR(255),
  `sold_quantity` INT,
  `status` VARCHAR(255),
  `title` VARCHAR(255)
);
CREATE TABLE `m_melimediations` (
  `date_claim_opened` DATETIME,
  `date_created` DATETIME,
  `meli_oid` VARCHAR(64),
  `reason_claim_opened` VARCHAR(255),
  `reason_detail` TEXT,
  `reason_id` VARCHAR(64),
  `status` VARCHAR(255),
  `status_detail` VARCHAR(255),
  `tags` TEXT
);
CREATE TABLE `m_melimediations_shipping_details` (
  `meli_oid` VARCHAR(64),
  `status` VARCHAR(255),
  `sub_status` VARCHAR(255),
  `tracking_method` VARCHAR(255),
  `tracking_number` VARCHAR(255),
  `type` VARCHAR(255)
);
CREATE TABLE `m_melimovements` (
  `amount` DECIMAL(18,4),
  `payment_date` DATETIME,
  `reference_order_number` VARCHAR(255),
  `type_operation` VARCHAR(255)
);
CREATE TABLE `m_meliorder` (
  `buyer_id` BIGINT,
  `meli_oid` VARCHAR(64)
);
CREATE TABLE `m_order_shipping` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `batch` VARCHAR(64),
  `carrier_name` VARCHAR(255),
  `date_created` DATETIME,
  `product_id` INT,
  `sale_order_detail_id` INT,
  `sale_order_id` INT,
  `tracking_number` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE `m_searsorderitem` (
  `estatus` VARCHAR(64),
  `estatus_guia` VARCHAR(255),
  `guia` VARCHAR(255),
  `sears_order_number` VARCHAR(255),
  `sr_id` VARCHAR(64)
);
CREATE TABLE `m_statecode` (
  `state_2` VARCHAR(16),
  `state_name` VARCHAR(255)
);
CREATE TABLE `m_walmartitems` (
  `Activado` VARCHAR(64),
  `Categoria_Label` VARCHAR(255),
  `Precio` DECIMAL(18,4),
  `Producto` VARCHAR(255),
  `SKU_de_oferta` VARCHAR(255),
  `SKU_de_producto` VARCHAR(255)
);
CREATE TABLE `m_zohoquotations` (
  `cbm` DECIMAL(18,4),
  `comercial_cost` DECIMAL(18,4),
  `container_name` VARCHAR(255),
  `container_number` VARCHAR(255),
  `container_sbe` VARCHAR(255),
  `container_zoho_id` VARCHAR(64),
  `country` VARCHAR(255),
  `date_created` DATETIME,
  `date_delivery` DATETIME,
  `date_sbe` DATETIME,
  `date_shipped` DATETIME,
  `date_update` DATETIME,
  `eta` DATETIME,
  `exchange_type` DECIMAL(18,4),
  `invoice_cost` DECIMAL(18,4),
  `invoice_ralvenor_cost` DECIMAL(18,4),
  `link_sbe` VARCHAR(255),
  `m_cubico` DECIMAL(18,4),
  `password_sbe` VARCHAR(255),
  `pedimento` VARCHAR(255),
  `product_name` VARCHAR(255),
  `product_zoho_id` VARCHAR(64),
  `quantity` INT,
  `quantity_real` INT,
  `quantity_sbe` INT,
  `quantity_supplier` INT,
  `quote_number` VARCHAR(255),
  `quote_status` VARCHAR(255),
  `quote_type` VARCHAR(255),
  `real_container_name` VARCHAR(255),
  `reference_sbe` VARCHAR(255),
  `seller_sku` VARCHAR(255),
  `shipment_quantity` INT,
  `sobre` DECIMAL(18,4),
  `sub` DECIMAL(18,4),
  `supplier_name` VARCHAR(255),
  `supplier_zoho_id` VARCHAR(64),
  `usd_cost` DECIMAL(18,4),
  `user` VARCHAR(255),
  `verify` VARCHAR(64),
  `zoho_arrival_warehouse_estimated_date` DATETIME,
  `zoho_date_created` DATETIME,
  `zoho_delivered_estimated_date` DATETIME,
  `zoho_id` VARCHAR(64),
  `zoho_quote_status` VARCHAR(255)
);
CREATE TABLE `manufacture_batch_output_plan` (
  `row_id` INT NOT NULL AUTO_INCREMENT,
  `batch_id` INT,
  `created_at` DATETIME,
  `expected_quantity` INT,
  `product_id` INT,
  `user_id` INT,
  PRIMARY KEY (`row_id`)
);
CREATE TABLE `manufacture_daily_costs` (
  `c1` DECIMAL(18,4),
  `c2` DECIMAL(18,4),
  `c3` DECIMAL(18,4),
  `hourly_cost` DECIMAL(18,4),
  `indirect_cost_per_unit` DECIMAL(18,4),
  `labor_cost_per_unit` DECIMAL(18,4),
  `part_cost_per_unit` DECIMAL(18,4),
  `production_id` INT,
  `shipping_cost_per_unit` DECIMAL(18,4),
  `total_labor_cost` DECIMAL(18,4),
  `warehouse_cost_per_unit` DECIMAL(18,4)
);
CREATE TABLE `manufacture_daily_production` (
  `row_id` INT NOT NULL AUTO_INCREMENT,
  `date_created` DATETIME,
  `hours_invested` DECIMAL(18,4),
  `manufacture_order_id` INT,
  `notes` TEXT,
  `operators_count` INT,
  `produced_quantity` INT,
  `production_date` DATETIME,
  `user_id` INT,
  PRIMARY KEY (`row_id`)
);
CREATE TABLE `manufacture_global_costs` (
  `row_id` INT NOT NULL AUTO_INCREMENT,
  `created_at` DATETIME,
  `effective_date` DATETIME,
  `notes` TEXT,
  `parameter_name` VARCHAR(255),
  `user_id` INT,
  `value` DECIMAL(18,4),
  PRIMARY KEY (`row_id`)
);
CREATE TABLE `manufacture_monthly_costs` (
  `row_id` INT NOT NULL AUTO_INCREMENT,
  `created_at` DATETIME,
  `indirect_cost` DECIMAL(18,4),
  `period` VARCHAR(16),
  `product_id` INT,
  `shipping_cost` DECIMAL(18,4),
  `user_id` INT,
  `warehouse_cost` DECIMAL(18,4),
  PRIMARY KEY (`row_id`),
  UNIQUE KEY uq_product_period (`product_id`,`period`)
);
CREATE TABLE `manufacture_order_detail` (
  `ckd_id` INT,
  `ckd_unit_quantity` DECIMAL(18,4),
  `date_created` DATETIME,
  `manufacture_order_id` INT,
  `notes` TEXT
);
CREATE TABLE `manufacture_order_header` (
  `manufacture_order_id` INT NOT NULL AUTO_INCREMENT,
  `actual_end` DATETIME,
  `actual_start` DATETIME,
  `date_created` DATETIME,
  `manufacture_order_status_id` INT,
  `notes` TEXT,
  `planned_end` DATETIME,
  `planned_start` DATETIME,
  `product_id` INT,
  `quantity` INT,
  `receipt_batch_id` INT,
  `user_id` INT,
  `work_center_id` INT,
  PRIMARY KEY (`manufacture_order_id`)
);
CREATE TABLE `manufacture_receipt_batch` (
  `batch_id` INT NOT NULL AUTO_INCREMENT,
  `actual_arrival` DATETIME,
  `batch_code` VARCHAR(255),
  `created_at` DATETIME,
  `estimated_arrival` DATETIME,
  `name` VARCHAR(255),
  `notes` TEXT,
  `user_id` INT,
  PRIMARY KEY (`batch_id`)
);
CREATE TABLE `manufacture_receipt_purchase_orders` (
  `row_id` INT NOT NULL AUTO_INCREMENT,
  `batch_id` INT,
  `created_at` DATETIME,
  `purchase_order_id` INT,
  `user_id` INT,
  PRIMARY KEY (`row_id`)
);
CREATE TABLE `merchant_action` (
  `action_active` INT,
  `action_form` VARCHAR(255),
  `action_name` VARCHAR(255),
  `action_order` INT
);
CREATE TABLE `move_reason` (
  `reason_id` INT NOT NULL AUTO_INCREMENT,
  `reason_description` VARCHAR(255),
  PRIMARY KEY (`reason_id`)
);
CREATE TABLE `move_type` (
  `move_type_id` INT NOT NULL AUTO_INCREMENT,
  `move_type_name` VARCHAR(255),
  PRIMARY KEY (`move_type_id`)
);
CREATE TABLE `payment_concept` (
  `payment_concept_id` INT NOT NULL AUTO_INCREMENT,
  `concept_name` VARCHAR(255),
  PRIMARY KEY (`payment_concept_id`)
);
CREATE TABLE `payment_note` (
  `payment_note_id` INT NOT NULL AUTO_INCREMENT,
  `amount_usd` DECIMAL(18,4),
  `bank_type_id` INT,
  `commentary` TEXT,
  `comments` TEXT,
  `date_created` DATETIME,
  `date_payment` DATETIME,
  `document_attachment` LONGTEXT,
  `exchange_type` DECIMAL(18,4),
  `payment_type_id` INT,
  `supplier_id` INT,
  `user_id` INT,
  PRIMARY KEY (`payment_note_id`)
);
CREATE TABLE `payment_note_purchase` (
  `amount_payed_usd` DECIMAL(18,4),
  `date_created` DATETIME,
  `payment_concept_id` INT,
  `payment_note_id` INT,
  `payment_type_id` INT,
  `product_id` INT,
  `soource_id` INT,
  `source` VARCHAR(16),
  `source_id` INT
);
CREATE TABLE `payment_special` (
  `payment_special_id` INT NOT NULL AUTO_INCREMENT,
  `amount_usd` DECIMAL(18,4),
  `date_created` DATETIME,
  `date_payment` DATETIME,
  `document_attachment` LONGTEXT,
  `exchange_type` DECIMAL(18,4),
  `payment_concept_id` INT,
  `payment_type_id` INT,
  `product_id` INT,
  `source` VARCHAR(16),
  `source_id` INT,
  `type_ext` VARCHAR(255),
  `user_id` INT,
  PRIMARY KEY (`payment_special_id`)
);
CREATE TABLE `payment_type` (
  `payment_type_id` INT NOT NULL AUTO_INCREMENT,
  `type_name` VARCHAR(255),
  PRIMARY KEY (`payment_type_id`)
);
CREATE TABLE `paynote_detail` (
  `line_id` INT NOT NULL AUTO_INCREMENT,
  `paynote_id` INT,
  `product_id` INT,
  `quantity` INT,
  `cost_tax_inc` DECIMAL(18,4),
  `cost_tax_exc` DECIMAL(18,4),
  `purchase_order_id` INT,
  `purchase_order_detail_id` INT,
  `reference_order_number` VARCHAR(255),
  `discount` DECIMAL(18,4),
  `extended_cost_tax_exc` DECIMAL(18,4),
  `sale_order_id` INT,
  `sale_order_detail_id` INT,
  `supplier_id` INT,
  `seller_sku` VARCHAR(255),
  `supplier_name` VARCHAR(255),
  `date_created` DATETIME,
  PRIMARY KEY (`line_id`)
);
CREATE TABLE `paynote_header` (
  `paynote_id` INT NOT NULL AUTO_INCREMENT,
  `extended_cost_tax_exc` DECIMAL(18,4),
  `supplier_id` INT,
  `invoice_code` VARCHAR(255),
  `invoice_nbr` VARCHAR(255),
  `invoice_date` DATETIME,
  `invoice_pdf` LONGTEXT,
  `invoice_xml` LONGTEXT,
  `comments` TEXT,
  `current_status_id` INT,
  `user_id` INT,
  `date_created` DATETIME,
  PRIMARY KEY (`paynote_id`)
);
CREATE TABLE `paynote_status` (
  `status_id` INT NOT NULL AUTO_INCREMENT,
  `status_name` VARCHAR(255),
  PRIMARY KEY (`status_id`)
);
CREATE TABLE `paynote_status_tracking` (
  `paynote_id` INT,
  `status_id` INT,
  `user_id` INT,
  `date_created` DATETIME
);
CREATE TABLE `pcg_request` (
  `date_created` DATETIME,
  `purchase_order_id` VARCHAR(64),
  `request_str` LONGTEXT,
  `response_str` LONGTEXT,
  `sale_order_id` VARCHAR(64),
  `source` VARCHAR(64)
);
CREATE TABLE `pedimentos_ana` (
  `clave` VARCHAR(255),
  `fecha_entrada` DATETIME,
  `fecha_pago` DATETIME,
  `pedimento` VARCHAR(255)
);
CREATE TABLE `product` (
  `product_id` INT NOT NULL AUTO_INCREMENT,
  `active` INT,
  `category_id` INT,
  `cbm` DECIMAL(18,4),
  `codebar` VARCHAR(255),
  `cost_tax_exc` DECIMAL(18,4),
  `cost_tax_inc` DECIMAL(18,4),
  `date_add` DATETIME,
  `default_price` DECIMAL(18,4),
  `discount` DECIMAL(18,4),
  `full_cost_tax_exc` DECIMAL(18,4),
  `full_cost_tax_inc` DECIMAL(18,4),
  `height` DECIMAL(18,4),
  `inv_new` INT,
  `inventory_qty` INT,
  `is_kit` INT,
  `is_manufacturing` INT,
  `length` DECIMAL(18,4),
  `min_stock` INT,
  `partnumber` VARCHAR(255),
  `product_name` VARCHAR(255),
  `product_real_cost` DECIMAL(18,4),
  `product_type_id` INT,
  `qty_onhand` INT,
  `reference` VARCHAR(255),
  `seller_sku` VARCHAR(255),
  `special_price` DECIMAL(18,4),
  `supplier_id` INT,
  `upc` VARCHAR(255),
  `user_id` INT,
  `v_weight` DECIMAL(18,4),
  `weight` DECIMAL(18,4),
  `width` DECIMAL(18,4),
  PRIMARY KEY (`product_id`)
);
CREATE TABLE `product_avg_cost` (
  `avg_cost` DECIMAL(18,4),
  `cpp1` DECIMAL(18,4),
  `cpp2` DECIMAL(18,4),
  `cpp3` DECIMAL(18,4),
  `cpp4` DECIMAL(18,4),
  `date_created` DATETIME,
  `product_id` INT
);
CREATE TABLE `product_change_log` (
  `channel_id` INT,
  `date_created` DATETIME,
  `product_id` INT,
  `request_str` LONGTEXT,
  `response_str` LONGTEXT,
  `user_id` INT
);
CREATE TABLE `product_kit` (
  `kit_id` INT NOT NULL AUTO_INCREMENT,
  `date_created` DATETIME,
  `kit_product_id` INT,
  `product_id` INT,
  `quantity` INT,
  `user_id` INT,
  PRIMARY KEY (`kit_id`)
);
CREATE TABLE `product_location` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `c1` DECIMAL(18,4),
  `c2` DECIMAL(18,4),
  `c3` DECIMAL(18,4),
  `c4` DECIMAL(18,4),
  `c5` DECIMAL(18,4),
  `c6` DECIMAL(18,4),
  `date_creation` DATETIME,
  `date_updated` DATETIME,
  `location_id` INT,
  `product_id` INT,
  `quantity` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE `product_mkp_status` (
  `mkp` VARCHAR(255),
  `status_name` VARCHAR(255)
);
CREATE TABLE `product_to_publication` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `channel_id` INT,
  `date_created` DATETIME,
  `product_id` INT,
  `reference1` VARCHAR(255),
  `reference2` VARCHAR(255),
  `user_id` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE `purchase_cancel_type` (
  `cancel_type_id` INT NOT NULL AUTO_INCREMENT,
  `cancel_type_name` VARCHAR(255),
  PRIMARY KEY (`cancel_type_id`)
);
CREATE TABLE `purchase_order_detail` (
  `purchase_order_detail_id` INT NOT NULL AUTO_INCREMENT,
  `c1` DECIMAL(18,4),
  `c2` DECIMAL(18,4),
  `c3` DECIMAL(18,4),
  `c4` DECIMAL(18,4),
  `cbm` DECIMAL(18,4),
  `combination` VARCHAR(255),
  `cost_with_vat` DECIMAL(18,4),
  `cost_without_vat` DECIMAL(18,4),
  `date_add` DATETIME,
  `date_shipped` DATETIME,
  `discount` DECIMAL(18,4),
  `dof` DECIMAL(18,4),
  `exchange_type` DECIMAL(18,4),
  `expected_quantity` INT,
  `invoice_amount` DECIMAL(18,4),
  `invoice_nbr` VARCHAR(255),
  `linio_order_number` VARCHAR(255),
  `num_ralvenor` VARCHAR(255),
  `paynote_id` INT,
  `pedimento` VARCHAR(255),
  `product_id` INT,
  `purchase_order_id` INT,
  `purchase_order_status_id` INT,
  `purchase_type` INT,
  `quantity` INT,
  `quantity_rec` INT,
  `quote_id` INT,
  `quote_number` VARCHAR(64),
  `real_container_name` VARCHAR(255),
  `reception_date` DATETIME,
  `special_price` DECIMAL(18,4),
  `total_cbm` DECIMAL(18,4),
  `total_fob` DECIMAL(18,4),
  `unit_cost_tax_exc` DECIMAL(18,4),
  `unit_cost_tax_inc` DECIMAL(18,4),
  `zoho_parent_quote_id` VARCHAR(64),
  `zoho_product_id` VARCHAR(64),
  `zoho_quote_id` VARCHAR(64),
  PRIMARY KEY (`purchase_order_detail_id`)
);
CREATE TABLE `purchase_order_header` (
  `purchase_order_id` INT NOT NULL AUTO_INCREMENT,
  `appointment_contact` VARCHAR(255),
  `appointment_date` DATETIME,
  `cancel_reason` TEXT,
  `cancel_type` INT,
  `canceled_by` INT,
  `comments` TEXT,
  `company_id` INT,
  `date_add` DATETIME,
  `date_created` DATETIME,
  `estatus_contenedor` VARCHAR(64),
  `import_type` VARCHAR(8),
  `num_ralvenor` VARCHAR(255),
  `operator_id` INT,
  `payment_form` VARCHAR(64),
  `purchase_order_status_id` INT,
  `purchase_type_id` INT,
  `reference` VARCHAR(255),
  `supplier_id` INT,
  `supplier_zoho_id` VARCHAR(64),
  `total_tax_exc` DECIMAL(18,4),
  `total_tax_inc` DECIMAL(18,4),
  `user_id` INT,
  PRIMARY KEY (`purchase_order_id`)
);
CREATE TABLE `purchase_order_status` (
  `purchase_order_status_id` INT NOT NULL AUTO_INCREMENT,
  `status_name` VARCHAR(255),
  PRIMARY KEY (`purchase_order_status_id`)
);
CREATE TABLE `purchase_order_status_zoho` (
  `key` INT NOT NULL AUTO_INCREMENT,
  `zoho_status_name` VARCHAR(255),
  PRIMARY KEY (`key`)
);
CREATE TABLE `purchase_order_track` (
  `date_created` DATETIME,
  `purchase_order_id` INT,
  `purchase_order_status_id` INT,
  `user_id` INT
);
CREATE TABLE `purchase_type` (
  `id_purchase_type` INT NOT NULL AUTO_INCREMENT,
  `purchase_type_name` VARCHAR(255),
  PRIMARY KEY (`id_purchase_type`)
);
CREATE TABLE `quotation_items` (
  `quote_id` INT NOT NULL AUTO_INCREMENT,
  `aditional_cost` DECIMAL(18,4),
  `aduana` DECIMAL(18,4),
  `arancel` DECIMAL(18,4),
  `cbm` DECIMAL(18,4),
  `current_status_id` INT,
  `date_created` DATETIME,
  `date_production` DATETIME,
  `dta` DECIMAL(18,4),
  `exchange_type` DECIMAL(18,4),
  `fob_cost` DECIMAL(18,4),
  `landfreight` DECIMAL(18,4),
  `m3` DECIMAL(18,4),
  `nom` DECIMAL(18,4),
  `product_id` INT,
  `production_days` INT,
  `quantity` INT,
  `seafreight` DECIMAL(18,4),
  `special_price` DECIMAL(18,4),
  `supplier_id` INT,
  `total_capacity` DECIMAL(18,4),
  `total_cbm` DECIMAL(18,4),
  `unit_cost` DECIMAL(18,4),
  `user_id` INT,
  PRIMARY KEY (`quote_id`)
);
CREATE TABLE `quotation_status` (
  `status_id` INT NOT NULL AUTO_INCREMENT,
  `status_name` VARCHAR(255),
  PRIMARY KEY (`status_id`)
);
CREATE TABLE `quotation_tracking` (
  `date_created` DATETIME,
  `quote_id` INT,
  `status_id` INT,
  `user_id` INT
);
CREATE TABLE `return` (
  `id_return` INT NOT NULL AUTO_INCREMENT,
  `date_created` DATETIME,
  `location_id` INT,
  `reference_order_number` VARCHAR(255),
  `product_id` INT,
  `seller_sku` VARCHAR(255),
  `sale_order_id` INT,
  `customer_id` INT,
  `channel_id` INT,
  `carrier_id` INT,
  `tracking_number` VARCHAR(255),
  `current_status` INT,
  `reason_id` INT,
  `merchandise_state_id` INT,
  `quantity` INT,
  `comments` TEXT,
  `receiver_name` VARCHAR(255),
  `receiver_phone` VARCHAR(255),
  `receiver_state` VARCHAR(255),
  `user_id` INT,
  PRIMARY KEY (`id_return`)
);
CREATE TABLE `return_detail` (
  `id_return` INT,
  `product_id` INT,
  `quantity` INT,
  `trackingNumber_forward` VARCHAR(255),
  `trackingNumber_return` VARCHAR(255)
);
CREATE TABLE `return_header` (
  `id_return` INT NOT NULL AUTO_INCREMENT,
  `return_reason_id` INT,
  `sale_order_id` INT,
  PRIMARY KEY (`id_return`)
);
CREATE TABLE `return_manifest` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `batch` VARCHAR(64),
  `carrier_id` INT,
  `date_created` DATETIME,
  `date_sync` DATETIME,
  `trackingnumber_return` VARCHAR(255),
  `user_id` INT,
  `warehouse_id` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE `return_merchandise_state` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `merchandise_state_name` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE `return_package_reception` (
  `carrier_name` VARCHAR(255),
  `date_created` DATETIME,
  `reception_status` INT,
  `tracking_number` VARCHAR(255),
  `user_id` INT
);
CREATE TABLE `return_reason` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `reason_name` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE `return_status` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `return_status_name` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE `return_tracking_number` (
  `date_created` DATETIME,
  `return_tracking_number` VARCHAR(255),
  `sale_order_id` INT,
  `user_id` INT
);
CREATE TABLE `sale_cancel_reason` (
  `cancel_reason` VARCHAR(255)
);
CREATE TABLE `sale_mediation_status` (
  `mediaton_status` VARCHAR(255)
);
CREATE TABLE `sale_mkp_status` (
  `status_name` VARCHAR(255)
);
CREATE TABLE `sale_order_comments` (
  `key` INT NOT NULL AUTO_INCREMENT,
  `comment_type_id` INT,
  `comments` TEXT,
  `date_created` DATETIME,
  `sale_order_id` INT,
  `user_id` INT,
  PRIMARY KEY (`key`)
);
CREATE TABLE `sale_order_detail` (
  `sale_order_detail_id` INT NOT NULL AUTO_INCREMENT,
  `c1` DECIMAL(18,4),
  `c2` DECIMAL(18,4),
  `c3` DECIMAL(18,4),
  `c4` DECIMAL(18,4),
  `date_created` DATETIME,
  `dof` DECIMAL(18,4),
  `flag` INT,
  `product_id` INT,
  `quantity` INT,
  `sale_order_id` INT,
  `sale_order_status_id` INT,
  `tasa_interco` DECIMAL(18,4),
  `unit_cost_tax_exc` DECIMAL(18,4),
  `unit_price_tax_exc` DECIMAL(18,4),
  `unit_price_tax_inc` DECIMAL(18,4),
  `combination` VARCHAR(255),
  `unit_cost_tax_inc` DECIMAL(18,4),
  `freight_cost` DECIMAL(18,4),
  `insurance_cost` DECIMAL(18,4),
  `zoho_quote_id` VARCHAR(64),
  `zoho_product_id` VARCHAR(64),
  PRIMARY KEY (`sale_order_detail_id`)
);
CREATE TABLE `sale_order_folio` (
  `carrier_id` INT,
  `estatus` INT,
  `folio` VARCHAR(255)
);
CREATE TABLE `sale_order_header` (
  `sale_order_id` INT NOT NULL AUTO_INCREMENT,
  `carrier_id` INT,
  `comments` TEXT,
  `count_items` INT,
  `customer_id` INT,
  `date_add` DATETIME,
  `dta` DECIMAL(18,4),
  `igi` DECIMAL(18,4),
  `iva` DECIMAL(18,4),
  `linio_order_number` VARCHAR(255),
  `ml_order_number` VARCHAR(255),
  `pack_id` VARCHAR(64),
  `payment_id` INT,
  `pedimento_g1` VARCHAR(64),
  `pedimento_original` VARCHAR(64),
  `pedimento_tc` DECIMAL(18,4),
  `reference_order_number` VARCHAR(255),
  `sale_order_status_id` INT,
  `sale_order_type_id` INT,
  `shipment_provider` VARCHAR(255),
  `shipping_address1` VARCHAR(255),
  `shipping_address2` VARCHAR(255),
  `shipping_city` VARCHAR(255),
  `shipping_cost` DECIMAL(18,4),
  `shipping_id_number` VARCHAR(255),
  `shipping_municipality` VARCHAR(255),
  `shipping_neighborhood` VARCHAR(255),
  `shipping_phone` VARCHAR(255),
  `shipping_recipient` VARCHAR(255),
  `shipping_state` VARCHAR(255),
  `shipping_status` VARCHAR(255),
  `shipping_substatus` VARCHAR(255),
  `shipping_zipcode` VARCHAR(16),
  `shippinig_statecode` VARCHAR(16),
  `total_cost_tax_inc` DECIMAL(18,4),
  `tracking_number` VARCHAR(255),
  `user_id` INT,
  `warehouse_id` INT,
  `num_contenedor` VARCHAR(255),
  PRIMARY KEY (`sale_order_id`)
);
CREATE TABLE `sale_order_mediation_customer_service` (
  `key` INT NOT NULL AUTO_INCREMENT,
  `area_cs` VARCHAR(255),
  `date_created` DATETIME,
  `real_reason` VARCHAR(255),
  `reference_order_number` VARCHAR(255),
  `sale_order_id` INT,
  `status_cs` VARCHAR(255),
  `user_id` INT,
  PRIMARY KEY (`key`)
);
CREATE TABLE `sale_order_payment_list` (
  `payment_id` INT NOT NULL AUTO_INCREMENT,
  `payment_name` VARCHAR(255),
  PRIMARY KEY (`payment_id`)
);
CREATE TABLE `sale_order_refunds` (
  `bank_id` INT,
  `CantidadDevolver` INT,
  `CLABE` VARCHAR(255),
  `Comprobante` LONGTEXT,
  `EstatusMercanciaID` INT,
  `Factura` VARCHAR(255),
  `FechaEntradaAlmacen` DATETIME,
  `FechaSolicitudDevolucion` DATETIME,
  `Observacion` TEXT,
  `payment_id` INT,
  `refund_status_id` INT,
  `sale_order_id` INT,
  `TipoDevolucion` VARCHAR(4),
  `Total` DECIMAL(18,4)
);
CREATE TABLE `sale_order_statement` (
  `balance` DECIMAL(18,4),
  `charges` DECIMAL(18,4),
  `comission` DECIMAL(18,4),
  `others` DECIMAL(18,4),
  `reference_order_number` VARCHAR(255),
  `shipping_charge` DECIMAL(18,4)
);
CREATE TABLE `sale_order_status` (
  `sale_order_status_id` INT NOT NULL AUTO_INCREMENT,
  `status_name` VARCHAR(255),
  PRIMARY KEY (`sale_order_status_id`)
);
CREATE TABLE `sale_order_tracking` (
  `date_created` DATETIME,
  `sale_order_detail_id` INT,
  `sale_order_id` INT,
  `sale_order_status_id` INT,
  `user_id` INT
);
CREATE TABLE `sale_order_tracking_number` (
  `date_created` DATETIME,
  `label_type` INT,
  `sale_order_id` INT,
  `tracking_base64` LONGTEXT,
  `tracking_number` VARCHAR(255)
);
CREATE TABLE `sale_order_type` (
  `sale_order_type_id` INT NOT NULL AUTO_INCREMENT,
  `order_sale_name` VARCHAR(255),
  PRIMARY KEY (`sale_order_type_id`)
);
CREATE TABLE `sale_order_warranty` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `comments` TEXT,
  `date_created` DATETIME,
  `sale_order_id` INT,
  `tracking_number` VARCHAR(255),
  `user_id` INT,
  `warranty_type_id` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE `shipment_manifest` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `batch` VARCHAR(64),
  `carrier_id` INT,
  `date_created` DATETIME,
  `date_printed` DATETIME,
  `date_sync` DATETIME,
  `sale_order_id` INT,
  `tracking_number` VARCHAR(255),
  `user_id` INT,
  `warehouse_id` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE `shipping_label_info` (
  `key` INT NOT NULL AUTO_INCREMENT,
  `carrier_name` VARCHAR(255),
  `date_created` DATETIME,
  `sale_order_id` INT,
  `service_type` VARCHAR(255),
  `shipment_cost` DECIMAL(18,4),
  `shipment_type` INT,
  `tracking_number` VARCHAR(255),
  `user_id` INT,
  PRIMARY KEY (`key`)
);
CREATE TABLE `status_code` (
  `carrier_id` INT,
  `status_code` VARCHAR(64),
  `status_code_name` VARCHAR(255)
);
CREATE TABLE `stock_move` (
  `id` INT NOT NULL AUTO_INCREMENT,
  `balance` DECIMAL(18,4),
  `c1` DECIMAL(18,4),
  `c2` DECIMAL(18,4),
  `c3` DECIMAL(18,4),
  `c4` DECIMAL(18,4),
  `c5` DECIMAL(18,4),
  `c6` DECIMAL(18,4),
  `comments` TEXT,
  `cpp1` DECIMAL(18,4),
  `cpp2` DECIMAL(18,4),
  `cpp3` DECIMAL(18,4),
  `cpp4` DECIMAL(18,4),
  `date_created` DATETIME,
  `destination_location_id` INT,
  `dof` DECIMAL(18,4),
  `inv_final` DECIMAL(18,4),
  `inv_inicial` DECIMAL(18,4),
  `move_type_id` INT,
  `pedimento_g1` VARCHAR(64),
  `pedimento_org` VARCHAR(64),
  `product_id` INT,
  `quantity` DECIMAL(18,4),
  `source` VARCHAR(64),
  `source_location_id` INT,
  `status_id` INT,
  `tasa_interco` DECIMAL(18,4),
  `tc1` DECIMAL(18,4),
  `user_id` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE `stock_update_csv` (
  `batch_name` VARCHAR(255),
  `date_creation` DATETIME,
  `file_name` VARCHAR(255),
  `location_id` INT,
  `product_id` INT,
  `quantity` INT,
  `user_id` INT
);
CREATE TABLE `supplier` (
  `supplier_id` INT NOT NULL AUTO_INCREMENT,
  `active` INT,
  `fiscalname` VARCHAR(255),
  `supplier_name` VARCHAR(255),
  `supplier_type_id` INT,
  `supplier_address1` VARCHAR(255),
  `supplier_address2` VARCHAR(255),
  `supplier_address3` VARCHAR(255),
  `supplier_phone` VARCHAR(255),
  `supplier_zipcode` VARCHAR(16),
  `contact_name` VARCHAR(255),
  `contact_email` VARCHAR(255),
  `contact_phone` VARCHAR(255),
  PRIMARY KEY (`supplier_id`)
);
CREATE TABLE `supplier_type` (
  `supplier_type_id` INT NOT NULL AUTO_INCREMENT,
  `supplier_type_name` VARCHAR(255),
  PRIMARY KEY (`supplier_type_id`)
);
CREATE TABLE `tblResults` (
  `channel_name` VARCHAR(255),
  `date_created` DATETIME,
  `meli_oid` VARCHAR(255),
  `product` VARCHAR(255),
  `result` VARCHAR(64),
  `sale_order_id` INT
);
CREATE TABLE `transfer_detail` (
  `line_id` INT NOT NULL AUTO_INCREMENT,
  `transfer_id` INT,
  `product_id` INT,
  `quantity` INT,
  `source_location_id` INT,
  `destination_location_id` INT,
  `date_created` DATETIME,
  PRIMARY KEY (`line_id`)
);
CREATE TABLE `transfer_header` (
  `transfer_id` INT NOT NULL AUTO_INCREMENT,
  `current_status` INT,
  `reference` VARCHAR(255),
  `comments` TEXT,
  `source_location_id` INT,
  `destination_location_id` INT,
  `user_id` INT,
  `date_created` DATETIME,
  PRIMARY KEY (`transfer_id`)
);
CREATE TABLE `warehouse` (
  `warehouse_id` INT NOT NULL AUTO_INCREMENT,
  `active` INT,
  `address_1` VARCHAR(255),
  `address_2` VARCHAR(255),
  `city` VARCHAR(255),
  `company` VARCHAR(255),
  `contact_email` VARCHAR(255),
  `contact_name` VARCHAR(255),
  `contact_phone` VARCHAR(255),
  `country` VARCHAR(255),
  `reference` VARCHAR(255),
  `state_2` VARCHAR(16),
  `statecode` VARCHAR(16),
  `warehouse_name` VARCHAR(255),
  `warehouse_type_id` INT,
  `zipcode` VARCHAR(16),
  `zipcode_2` VARCHAR(16),
  `state` VARCHAR(255),
  PRIMARY KEY (`warehouse_id`)
);
CREATE TABLE `warehouse_type` (
  `warehouse_type_id` INT NOT NULL AUTO_INCREMENT,
  `warehouse_type_name` VARCHAR(255),
  PRIMARY KEY (`warehouse_type_id`)
);
CREATE TABLE `warranty_type` (
  `warranty_type_id` INT NOT NULL AUTO_INCREMENT,
  `warranty_name` VARCHAR(255),
  PRIMARY KEY (`warranty_type_id`)
);
CREATE TABLE `work_centers` (
  `work_center_id` INT NOT NULL AUTO_INCREMENT,
  `capacity` DECIMAL(18,4),
  `code` VARCHAR(255),
  `date_created` DATETIME,
  `description` TEXT,
  `is_active` INT,
  `user_id` INT,
  `warehouse_id` INT,
  `work_center_name` VARCHAR(255),
  PRIMARY KEY (`work_center_id`)
);
CREATE TABLE `zipcode_state` (
  `state` VARCHAR(255),
  `zipcode` VARCHAR(16)
);
