-- Seed rows: the lookup lists the combos read and the fixed ids the code names.
-- No user row: the README shows the one SQL line that adds one.

INSERT INTO warehouse_type (warehouse_type_id, warehouse_type_name) VALUES
 (1,'Almacen propio'),(2,'Almacen fiscal'),(3,'Dropshipping'),(4,'Manufactura'),(5,'Clientes');

-- 28 = main warehouse (picking, shipping origin), 11/33/43 = fiscal stock columns (ALMEX, CTI, ALMEX2),
-- 53 = Toluca plant (manufacturing), 1 and 3 = own warehouses counted in stock_move.balance, 60 = dropshipping
-- supplier, 90 = outside parties: 18 customers (where sales leave to and returns come from), 19 suppliers (where
-- purchase receptions come from), 460 destruction (sale orders of type 7) and one location per customer name.
INSERT INTO warehouse (warehouse_id, active, address_1, address_2, city, company, contact_email, contact_name, contact_phone,
  country, reference, state_2, statecode, warehouse_name, warehouse_type_id, zipcode, zipcode_2) VALUES
 (1,1,'Av. Central 100','Col. Centro','Ciudad de Mexico','WeldeNex','almacen@weldenex.local','Almacen General','5550000001','MX','GENERAL','DF','CDMX','Almacen General',1,'06000','06000'),
 (3,1,'Av. Central 300','Col. Centro','Ciudad de Mexico','WeldeNex','bodega@weldenex.local','Bodega','5550000003','MX','BODEGA','DF','CDMX','Bodega',1,'06000','06000'),
 (60,1,'Calle Proveedor 60','Col. Industrial','Guadalajara','Proveedor Dropship','drop@weldenex.local','Dropship','3330000060','MX','DROPSHIP','JA','JAL','Dropshipping Proveedor',3,'44100','44100'),
 (90,1,'N/A','N/A','N/A','WeldeNex','','Clientes','','MX','CLIENTES','DF','CDMX','Clientes',5,'00000','00000'),
 (11,1,'Carretera Almex 11','Parque Industrial','Cuautitlan','ALMEX','almex@weldenex.local','Almex','5550000011','MX','ALMEX','MX','MEX','ALMEX',1,'54800','54800'),
 (28,1,'Av. Merchant 28','Col. Industrial Vallejo','Ciudad de Mexico','WeldeNex','cedis@weldenex.local','CEDIS','5550000028','MX','CEDIS','DF','CDMX','CEDIS Merchant',1,'02300','02300'),
 (33,1,'Calle CTI 33','Parque Logistico','Tepotzotlan','CTI','cti@weldenex.local','CTI','5550000033','MX','CTI','MX','MEX','CTI',1,'54600','54600'),
 (43,1,'Carretera Almex 43','Parque Industrial','Cuautitlan','ALMEX','almex2@weldenex.local','Almex 2','5550000043','MX','ALMEX2','MX','MEX','ALMEX2',1,'54800','54800'),
 (53,1,'Blvd. Toluca 53','Zona Industrial','Toluca','WeldeNex','toluca@weldenex.local','Planta Toluca','7220000053','MX','TOLUCA','MX','MEX','Planta Toluca',4,'50071','50071');

INSERT INTO location_type (location_type_id, location_type_name) VALUES
 (1,'Almacenaje'),(2,'Devoluciones'),(3,'Recepcion'),(4,'Merma'),(5,'Transito'),(6,'Produccion'),(7,'Cliente');

INSERT INTO location (location_id, active, barcode, is_return, is_scrap, location_name, location_type_id, pasillo, warehouse_id, x, y, z) VALUES
 (1,1,'LOC0001',0,0,'GENERAL',1,'A',1,'1','1','1'),
 (4,1,'LOC0004',0,0,'RECEPCION',3,'R',28,'0','0','0'),
 (36,1,'LOC0036',0,0,'RECEPCION',3,'R',11,'0','0','0'),
 (397,1,'LOC0397',0,0,'RECEPCION',3,'R',33,'0','0','0'),
 (398,1,'LOC0398',0,0,'STOCK',1,'A',11,'1','1','1'),
 (430,1,'LOC0430',0,0,'STOCK',1,'A',43,'1','1','1'),
 (431,1,'LOC0431',1,0,'DEVOLUCIONES',2,'D',28,'0','0','0'),
 (432,1,'LOC0432',0,1,'MERMA',4,'M',28,'0','0','0'),
 (433,1,'LOC0433',0,0,'A-01-01',1,'A',28,'1','1','1'),
 (434,1,'LOC0434',0,0,'A-01-01',1,'A',3,'1','1','1'),
 (435,1,'LOC0435',1,0,'DEVOLUCIONES',2,'D',1,'0','0','0'),
 (18,1,'LOC0018',0,0,'CLIENTES',7,'Z',90,'0','0','0'),
 (19,1,'LOC0019',0,0,'PROVEEDORES',7,'Z',90,'0','0','0'),
 (460,1,'LOC0460',0,0,'DESTRUCCION',7,'Z',90,'0','0','0'),
 (461,1,'LOC0461',0,0,'MX-Lormelix',7,'Z',90,'0','0','0'),
 (462,1,'LOC0462',0,0,'Linio Mexico',7,'Z',90,'0','0','0'),
 (464,1,'LOC0464',0,0,'Publico en General',7,'Z',90,'0','0','0'),
 (463,1,'LOC0463',0,0,'Mercado Libre',7,'Z',90,'0','0','0'),
 (4196,1,'LOC4196',0,0,'PARTES',6,'P',53,'0','0','0'),
 (4197,1,'LOC4197',0,0,'STOCK',1,'S',53,'0','0','0'),
 (4589,1,'LOC4589',0,0,'PRODUCCION',6,'F',53,'0','0','0');
ALTER TABLE location AUTO_INCREMENT = 5000;

INSERT INTO move_type (move_type_id, move_type_name) VALUES
 (1,'Entrada'),(2,'Transferencia'),(3,'Salida'),(4,'Ajuste'),(5,'Devolucion'),(6,'Produccion'),
 (7,'Transferencia a produccion'),(8,'Consumo de produccion');
INSERT INTO move_reason (reason_id, reason_description) VALUES
 (1,'Conteo fisico'),(2,'Merma'),(3,'Danado'),(4,'Error de captura'),(5,'Muestra');

INSERT INTO sale_order_status (sale_order_status_id, status_name) VALUES
 (1,'Pendiente'),(2,'Surtido'),(3,'En proceso'),(4,'Devuelto'),(5,'Cancelado'),(6,'Por empacar'),(7,'Empacado'),
 (8,'Dropshipping'),(9,'Facturado'),(10,'Reembolsado'),(11,'Enviado'),(12,'Entregado'),(13,'Mediacion');
INSERT INTO sale_order_type (sale_order_type_id, order_sale_name) VALUES
 (1,'Marketplace'),(2,'Venta directa'),(3,'Mayoreo'),(4,'Extraccion'),(5,'Garantia'),(6,'Interna'),(7,'Manufactura');
INSERT INTO sale_order_payment_list (payment_id, payment_name) VALUES
 (1,'Mercado Pago'),(2,'Transferencia'),(3,'Tarjeta'),(4,'Efectivo'),(5,'Marketplace');
INSERT INTO sale_cancel_reason (cancel_reason) VALUES ('Sin stock'),('Cancelado por cliente'),('Direccion incorrecta'),('Fraude');
INSERT INTO sale_mediation_status (mediaton_status) VALUES ('claim_opened'),('claim_closed'),('dispute_opened'),('dispute_closed'),('return_opened'),('return_closed');
INSERT INTO sale_mkp_status (status_name) VALUES ('paid'),('ready_to_ship'),('pending'),('to_be_agreed'),('shipped'),('delivered'),('cancelled'),('RECEIVED');
INSERT INTO comment_type (comment_type_id, comment_type) VALUES (1,'General'),(2,'Atencion a clientes'),(3,'Almacen'),(4,'Facturacion');
INSERT INTO warranty_type (warranty_type_id, warranty_name) VALUES (1,'Cambio'),(2,'Reparacion'),(3,'Reembolso');

INSERT INTO channel (channel_id, channel_name) VALUES
 (1,'Mercado Libre'),(2,'Linio'),(3,'Amazon'),(4,'Walmart'),(5,'Liverpool'),(6,'Claroshop'),(7,'Sears'),(8,'Shopee'),(9,'Directo');
INSERT INTO carrier (carrier_id, carrier_name) VALUES
 (1,'Fedex'),(2,'Mercado Envios'),(3,'99 Minutos'),(4,'ESTAFETA'),(5,'DHL'),(6,'Redpack'),(7,'Paquetexpress'),(8,'UPS'),(9,'Otro');
INSERT INTO sale_order_folio (carrier_id, estatus, folio) VALUES (6,1,'RP0000001'),(6,1,'RP0000002'),(6,1,'RP0000003');
INSERT INTO status_code (carrier_id, status_code, status_code_name) VALUES
 (1,'PU','Recolectado'),(1,'IT','En transito'),(1,'DL','Entregado'),(6,'1','En transito'),(6,'2','Entregado');

INSERT INTO customer (customer_id, customer_address1, customer_address2, customer_address3, customer_name, customer_phone, customer_taxid, enable, grouptype) VALUES
 (1,'Blvd. Toluca 53','Zona Industrial','Toluca','MX-Lormelix','7220000001','LOR010101AAA',1,1),
 (2,'Av. Central 100','Col. Centro','Ciudad de Mexico','Publico en General','5550000100','XAXX010101000',1,1),
 (23,'Av. Linio 23','Col. Juarez','Ciudad de Mexico','Linio Mexico','5550000023','LME120101AAA',1,1),
 (27,'Av. Mercado Libre 27','Col. Napoles','Ciudad de Mexico','Mercado Libre','5550000027','MLM990101AAA',1,1),
 (53,'Av. Amazon 53','Col. Granada','Ciudad de Mexico','Amazon','5550000053','ASE121201AAA',1,1),
 (81,'Av. Walmart 81','Col. Polanco','Ciudad de Mexico','Walmart','5550000081','NWM970101AAA',1,1),
 (96,'Av. Elektra 96','Col. Ajusco','Ciudad de Mexico','Elektra','5550000096','NEL950101AAA',1,1);
ALTER TABLE customer AUTO_INCREMENT = 100;

INSERT INTO company (company_id, company_name) VALUES (1,'WeldeNex'),(2,'Ralvenor');
INSERT INTO supplier (supplier_id, active, fiscalname, supplier_name) VALUES
 (1,1,'Proveedor General SA de CV','Proveedor General'),(54,1,'Ralvenor SA de CV','Ralvenor');
ALTER TABLE supplier AUTO_INCREMENT = 100;

-- Product 30100: the shipping-charge line every list leaves out.
INSERT INTO product (product_id, active, category_id, cbm, codebar, cost_tax_exc, cost_tax_inc, date_add, default_price, discount,
  full_cost_tax_exc, full_cost_tax_inc, height, inv_new, inventory_qty, is_kit, is_manufacturing, length, min_stock, partnumber,
  product_name, product_real_cost, product_type_id, qty_onhand, reference, seller_sku, special_price, supplier_id, upc, user_id,
  v_weight, weight, width) VALUES
 (30100,1,0,0,'30100',0,0,NOW(),0,0,0,0,0,0,0,0,0,0,0,'ENVIO','Costo de envio',0,1,0,'ENVIO','ENVIO',0,1,'',0,0,0,0);
ALTER TABLE product AUTO_INCREMENT = 30200;

INSERT INTO purchase_order_status (purchase_order_status_id, status_name) VALUES
 (1,'Abierta'),(2,'Recibida'),(3,'Recibida parcial'),(4,'Cancelada'),(5,'Pagada'),(6,'En transito'),(7,'Cerrada'),
 (8,'Por recibir'),(9,'En produccion'),(10,'Cotizacion');
INSERT INTO purchase_order_status_zoho (`key`, zoho_status_name) VALUES (1,'draft'),(2,'open'),(3,'billed'),(4,'cancelled'),(5,'closed');
INSERT INTO purchase_type (id_purchase_type, purchase_type_name) VALUES
 (1,'Importacion'),(2,'Nacional'),(3,'Manufactura'),(10,'Dropshipping');
INSERT INTO purchase_cancel_type (cancel_type_id, cancel_type_name) VALUES (1,'Proveedor sin stock'),(2,'Error de captura'),(3,'Cancelado por cliente');
INSERT INTO quotation_status (status_id, status_name) VALUES
 (1,'Pendiente'),(2,'Aprobada'),(3,'Produccion'),(4,'Transito'),(5,'Aduana'),(6,'Recibido');
INSERT INTO merchant_action (action_active, action_form, action_name, action_order) VALUES
 (1,'QuoteList','Pendiente',1),(1,'QuoteList','Aprobada',2),(1,'QuoteList','Produccion',3),(1,'QuoteList','Transito',4),
 (1,'QuoteList','Aduana',5),(1,'QuoteList','Recibido',6),(1,'QuoteList','->AsignarContenedor',7),(1,'QuoteList','CrearOC',8),
 (1,'QuoteList','Clonar',9),(1,'QuoteList','ActualizarEstatusZoho',10);

INSERT INTO container_status (status_id, status_name) VALUES
 (1,'Abierto'),(2,'En produccion'),(3,'En transito'),(4,'En aduana'),(5,'Recibido'),(6,'Cerrado');
INSERT INTO container_type (container_type_id, cbm_maximum, description) VALUES
 (1,28,'20 pies'),(2,58,'40 pies'),(3,68,'40 pies HC');

INSERT INTO payment_type (payment_type_id, type_name) VALUES
 (1,'Pago unico'),(2,'Anticipo'),(3,'Finiquito'),(4,'Gastos'),(5,'Flete'),(6,'Aduana'),(7,'Impuestos'),(8,'Precio especial');
INSERT INTO payment_concept (payment_concept_id, concept_name) VALUES
 (1,'Producto'),(2,'Flete maritimo'),(3,'Flete terrestre'),(4,'Aduana'),(5,'Impuestos'),(6,'Otros');
INSERT INTO bank_name (id, bank_id, bank_name) VALUES
 (1,1,'BBVA'),(2,2,'Santander'),(3,3,'Banorte'),(4,4,'HSBC'),(5,5,'Citibanamex'),(6,6,'Scotiabank');
INSERT INTO paynote_status (status_id, status_name) VALUES (1,'Abierta'),(2,'Cancelada'),(3,'Facturada'),(4,'Pagada');
INSERT INTO accounts_payable_status (accounts_payable_status_id, accounts_payable_status_name) VALUES
 (1,'Pendiente'),(2,'Facturada'),(3,'Pagada'),(4,'Cancelada');

INSERT INTO return_reason (id, reason_name) VALUES
 (1,'No lo quiere'),(2,'Defectuoso'),(3,'Producto equivocado'),(4,'Paquete no entregado'),(5,'Garantia');
INSERT INTO return_status (id, return_status_name) VALUES
 (1,'Registrada'),(2,'Recibida'),(3,'Devuelta a proveedor'),(4,'Reacondicionamiento'),(5,'Ingresada a inventario');
INSERT INTO return_merchandise_state (id, merchandise_state_name) VALUES
 (1,'Nuevo'),(2,'Abierto'),(3,'Danado'),(4,'Incompleto'),(5,'Reparable'),(6,'Para destruccion'),(7,'Posventa');

INSERT INTO product_mkp_status (mkp, status_name) VALUES
 ('ML','active'),('ML','paused'),('ML','closed'),('LINIO','active'),('LINIO','inactive');

INSERT INTO m_statecode (state_2, state_name) VALUES
 ('AG','Aguascalientes'),('BC','Baja California'),('BS','Baja California Sur'),('CM','Campeche'),('CS','Chiapas'),('CH','Chihuahua'),
 ('CO','Coahuila'),('CL','Colima'),('DF','Ciudad de Mexico'),('DG','Durango'),('GT','Guanajuato'),('GR','Guerrero'),('HG','Hidalgo'),
 ('JA','Jalisco'),('MX','Estado de Mexico'),('MI','Michoacan'),('MO','Morelos'),('NA','Nayarit'),('NL','Nuevo Leon'),('OA','Oaxaca'),
 ('PU','Puebla'),('QT','Queretaro'),('QR','Quintana Roo'),('SL','San Luis Potosi'),('SI','Sinaloa'),('SO','Sonora'),('TB','Tabasco'),
 ('TM','Tamaulipas'),('TL','Tlaxcala'),('VE','Veracruz'),('YU','Yucatan'),('ZA','Zacatecas');
UPDATE warehouse AS w JOIN m_statecode AS s ON s.state_2 = w.state_2 SET w.state = s.state_name;

INSERT INTO zipcode_state (state, zipcode) VALUES
 ('Ciudad de Mexico','06000'),('Ciudad de Mexico','02300'),('Estado de Mexico','54800'),('Estado de Mexico','50071'),('Jalisco','44100'),('Nuevo Leon','64000');

INSERT INTO supplier_type (supplier_type_id, supplier_type_name) VALUES (1,'Importacion'),(2,'Nacional'),(3,'Dropshipping');
UPDATE supplier SET supplier_type_id = 1;

INSERT INTO work_centers (work_center_id, capacity, code, date_created, description, is_active, user_id, warehouse_id, work_center_name) VALUES
 (1,100,'ENS-01',NOW(),'Linea de ensamble 1',1,0,53,'Ensamble 1');

-- Settings the jobs read. Outside services point at the local stand-in server (stubs/servers/server.py, port 8099).
INSERT INTO m_configuration (`name`, `value`, date_upd) VALUES
 ('ACCES-TOKEN-URL-REDPACK','http://127.0.0.1:8099/lib_redpack/oauth/token',NOW()),
 ('ACCESSTOKE-REDPACK','',NOW()),
 ('TOKEN-REFRESH-REDPACK','',NOW()),
 ('ENPOINT-GETLABE-REDPACK','http://127.0.0.1:8099/lib_redpack/guias',NOW()),
 ('RedPack_Cliente','C-10045',NOW()),
 ('API_UPDATE_CLIENTE_SIIGO','http://127.0.0.1:8099/siigo/customers',NOW()),
 ('SIIGO_TOKE_FACTURA','local-token',NOW()),
 ('SIIGO_URL_FACTURA','http://127.0.0.1:8099/siigo/invoices',NOW()),
 ('SIIGO_URL_NOTA_CREDITO','http://127.0.0.1:8099/siigo/credit-notes',NOW()),
 ('SIIGO_URL_PDF','http://127.0.0.1:8099/siigo/pdf',NOW()),
 ('ENDPOINT_SHOPEE_API','http://127.0.0.1:8099/lib_shopee',NOW()),
 ('SHOPEE_ACCESS_TOKEN','shopee-token-01',NOW()),
 ('SHOPEE_SECRET_KEY','shpk-test-secret',NOW()),
 ('ENDPOINT_ZOHO_REFRESHTOKEN','http://127.0.0.1:8099/zoho/oauth/v2/token?refresh_token=1000.weldenex.refresh.token&client_id=1000.WELDENEXZOHOCLIENT&client_secret=weldenexzohosecret&grant_type=refresh_token',NOW()),
 ('ZOHO_APITOKEN','local-token',NOW()),
 ('ENPOINT-LP','http://127.0.0.1:8099/lib_liverpoollp/guias',NOW()),
 ('LIVERPOOL-TOKEN','lp-key-0001',NOW()),
 ('MCO_ACCESS_TOKEN_COML','APP_USR-5555-TEST',NOW()),
 ('MLM_ACCESS_TOKEN_TOML','local-token',NOW()),
 ('MLM_EXPIRES_IN_TOML','21600',NOW()),
 ('MLM_REFRSH_TOKEN_TOML','local-refresh',NOW()),
 ('INTERCO_TME','0.05',NOW()),
 ('EK_USER','weldenex-ek',NOW()),
 ('EK_PASSWORD','WeldeNexEkPassword',NOW()),
 ('NOTIFICACIONES-APPS-HOST','127.0.0.1',NOW()),
 ('NOTIFICACIONES-APPS-PUERTO','8025',NOW()),
 ('NOTIFICACIONES-MAILS-COLOMBIA','notificaciones@weldenex.local',NOW()),
 ('NOTIFICACIONES-MERCHANT-EMAIL','sender@company.example',NOW()),
 ('NOTIFICACIONES-MERCHANT-PASS','SMTP_PASSWORD_PLACEHOLDER',NOW()),
 ('version1.0.0.0','1.0.0.0',NOW());
