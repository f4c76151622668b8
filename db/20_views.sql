-- Views of merchantdao: real views over the base tables. Each one returns the columns its screens read,
-- drawn from the tables other screens write (sale orders, purchase lines, stock by location, notes ...).

-- Locations with their warehouse (reference = warehouse short name; warehouse_active filters the combos).
CREATE VIEW mu_v_locationinfo AS
SELECT l.location_id, l.location_name, l.location_type_id, lt.location_type_name, l.warehouse_id, w.warehouse_name,
       w.reference, w.warehouse_type_id, w.active AS warehouse_active, l.active, l.barcode, l.is_return, l.is_scrap,
       l.pasillo, l.x, l.y, l.z
FROM location AS l
JOIN warehouse AS w ON w.warehouse_id = l.warehouse_id
LEFT JOIN location_type AS lt ON lt.location_type_id = l.location_type_id;

-- Stock of each product in each location.
CREATE VIEW mu_v_product_to_location AS
SELECT pl.id, pl.product_id, pl.location_id, pl.quantity, pl.date_creation, pl.date_updated,
       li.location_name, li.location_type_id, li.warehouse_id, li.warehouse_name, li.warehouse_type_id, li.reference,
       li.barcode, li.pasillo, li.x, li.y, li.z
FROM product_location AS pl
JOIN mu_v_locationinfo AS li ON li.location_id = pl.location_id;

-- Product with supplier and available stock: own warehouses (storage and production locations), ALMEX (11, 43), CEDIS (28).
CREATE VIEW mu_v_productinfo AS
SELECT p.product_id, p.product_name, p.seller_sku, p.codebar, p.upc, p.active, p.is_kit, p.supplier_id, s.supplier_name,
       p.cost_tax_exc, p.cost_tax_inc, p.inventory_qty, p.qty_onhand, p.min_stock,
       (SELECT IFNULL(SUM(x.quantity),0) FROM mu_v_product_to_location AS x
         WHERE x.product_id = p.product_id AND x.warehouse_type_id = 1 AND x.location_type_id IN (1,6)) AS qty_available,
       (SELECT IFNULL(SUM(x.quantity),0) FROM mu_v_product_to_location AS x
         WHERE x.product_id = p.product_id AND x.warehouse_id IN (11,43) AND x.location_type_id IN (1,6)) AS qty_available_almex,
       (SELECT IFNULL(SUM(x.quantity),0) FROM mu_v_product_to_location AS x
         WHERE x.product_id = p.product_id AND x.warehouse_id = 28 AND x.location_type_id IN (1,6)) AS qty_available_mkz
FROM product AS p
LEFT JOIN supplier AS s ON s.supplier_id = p.supplier_id;

CREATE VIEW v_getProductListFull_2 AS
SELECT p.product_id, p.product_name, p.seller_sku, p.codebar, p.upc, p.partnumber, p.reference, p.active, p.is_kit,
       p.is_manufacturing, p.product_type_id, p.category_id, p.reference AS `class`, p.cost_tax_exc, p.cost_tax_inc,
       p.default_price, p.special_price, p.inventory_qty, p.qty_onhand, p.supplier_id, s.supplier_name
FROM product AS p
LEFT JOIN supplier AS s ON s.supplier_id = p.supplier_id;

CREATE VIEW ralvenor_v_product_master AS
SELECT p.product_id, p.product_name, p.seller_sku FROM product AS p WHERE p.active = 1;

CREATE VIEW v_supplierinfo AS
SELECT s.supplier_id, s.supplier_name, s.fiscalname, s.active, s.supplier_type_id, st.supplier_type_name,
       s.supplier_address1, s.supplier_address2, s.supplier_address3, s.supplier_zipcode, s.supplier_phone,
       s.contact_name, s.contact_email, s.contact_phone
FROM supplier AS s
LEFT JOIN supplier_type AS st ON st.supplier_type_id = s.supplier_type_id;

CREATE VIEW v_getSaleOrderHeaderList AS
SELECT h.*, c.customer_name, t.order_sale_name AS sale_order_type_name
FROM sale_order_header AS h
LEFT JOIN customer AS c ON c.customer_id = h.customer_id
LEFT JOIN sale_order_type AS t ON t.sale_order_type_id = h.sale_order_type_id;

-- One row per sale order line, with header, customer, product, supplier, line status and the purchase line
-- (dropshipping) bought for it (purchase_order_detail.linio_order_number = reference_order_number).
CREATE VIEW v_getSaleOrderDetailList2 AS
SELECT d.sale_order_detail_id, d.sale_order_id, h.reference_order_number, h.linio_order_number, h.ml_order_number, h.pack_id,
       h.customer_id, c.customer_name, h.sale_order_type_id, t.order_sale_name AS sale_order_type_name,
       d.sale_order_status_id, st.status_name, h.sale_order_status_id AS header_status_id,
       h.date_add, DATEDIFF(NOW(), h.date_add) AS DaysDiff,
       CASE WHEN DATEDIFF(NOW(), h.date_add) > 2 THEN 'Vencida' WHEN DATEDIFF(NOW(), h.date_add) >= 1 THEN 'Por Vencer' ELSE 'A tiempo' END AS timing,
       d.product_id, p.product_name, p.seller_sku, p.codebar, p.is_kit, p.inventory_qty, p.supplier_id, s.supplier_name,
       p.cost_tax_exc, p.cost_tax_inc, p.cost_tax_exc AS product_cost_tax_exc, p.cost_tax_inc AS product_unit_cost_tax_inc,
       p.weight, p.height, p.width, p.length,
       d.quantity, d.unit_price_tax_inc, d.unit_price_tax_inc AS sale_unit_price_tax_inc, d.unit_price_tax_exc,
       d.unit_cost_tax_exc, (d.quantity * d.unit_price_tax_inc) AS total_price_tax_inc,
       d.flag, d.combination, d.c1, d.c2, d.c3, d.c4, d.dof, d.tasa_interco,
       (SELECT COUNT(*) FROM sale_order_detail AS x WHERE x.sale_order_id = d.sale_order_id) AS count_items,
       h.carrier_id, COALESCE(NULLIF(h.shipment_provider, ''), cr.carrier_name) AS carrier_name, h.shipment_provider, h.tracking_number, h.shipping_cost, h.shipping_cost AS shipping_amount,
       h.shipping_status, h.shipping_status AS ml_shipping_status, h.shipping_substatus,
       h.shipping_recipient, h.shipping_id_number, h.shipping_address1, h.shipping_address2, h.shipping_city, h.shipping_zipcode,
       h.shipping_phone, h.shipping_state, h.shippinig_statecode, h.shipping_neighborhood, h.shipping_municipality, h.comments,
       h.payment_id, h.total_cost_tax_inc, h.pedimento_original, h.pedimento_g1, h.pedimento_tc,
       h.user_id, u.user_name, h.warehouse_id, w.warehouse_name,
       (SELECT IFNULL(SUM(x.quantity),0) FROM product_location AS x JOIN location AS y ON y.location_id = x.location_id
         WHERE x.product_id = d.product_id AND y.warehouse_id IN (11,43)) AS qty_onhand_almex,
       (SELECT m.permalink FROM m_meliitems AS m WHERE m.seller_custom_field = p.seller_sku LIMIT 1) AS url,
       IF(EXISTS(SELECT 1 FROM sale_order_warranty AS sw WHERE sw.sale_order_id = d.sale_order_id), 1, 0) AS tracking_number_exception,
       (SELECT x.purchase_order_id FROM purchase_order_detail AS x
         WHERE x.linio_order_number = h.reference_order_number AND x.product_id = d.product_id
         ORDER BY x.purchase_order_detail_id DESC LIMIT 1) AS purchase_order_id,
       (SELECT x.purchase_order_status_id FROM purchase_order_detail AS x
         WHERE x.linio_order_number = h.reference_order_number AND x.product_id = d.product_id
         ORDER BY x.purchase_order_detail_id DESC LIMIT 1) AS purchase_line_status_id
FROM sale_order_detail AS d
JOIN sale_order_header AS h ON h.sale_order_id = d.sale_order_id
LEFT JOIN customer AS c ON c.customer_id = h.customer_id
LEFT JOIN sale_order_type AS t ON t.sale_order_type_id = h.sale_order_type_id
LEFT JOIN sale_order_status AS st ON st.sale_order_status_id = d.sale_order_status_id
LEFT JOIN product AS p ON p.product_id = d.product_id
LEFT JOIN supplier AS s ON s.supplier_id = p.supplier_id
LEFT JOIN carrier AS cr ON cr.carrier_id = h.carrier_id
LEFT JOIN `user` AS u ON u.user_id = h.user_id
LEFT JOIN warehouse AS w ON w.warehouse_id = h.warehouse_id;

-- Sales log: the sale line with its costs, statement, mediation and last comment.
CREATE VIEW mu_v_bitacoraventas_light AS
SELECT v.*,
       (SELECT x.unit_cost_tax_exc FROM purchase_order_detail AS x WHERE x.linio_order_number = v.reference_order_number
         AND x.product_id = v.product_id ORDER BY x.purchase_order_detail_id DESC LIMIT 1) AS purchase_unit_cost_tax_exc,
       (SELECT x.discount FROM purchase_order_detail AS x WHERE x.linio_order_number = v.reference_order_number
         AND x.product_id = v.product_id ORDER BY x.purchase_order_detail_id DESC LIMIT 1) AS purchase_unit_cost_discount,
       (SELECT x.invoice_amount FROM purchase_order_detail AS x WHERE x.product_id = v.product_id
         AND x.purchase_order_status_id = 2 ORDER BY x.date_add DESC LIMIT 1) AS unit_cost_tax_exc_last_rec,
       (SELECT a.avg_cost FROM product_avg_cost AS a WHERE a.product_id = v.product_id ORDER BY a.date_created DESC LIMIT 1) AS product_avg_cost,
       (SELECT so.comission FROM sale_order_statement AS so WHERE so.reference_order_number = v.reference_order_number LIMIT 1) AS comission,
       IFNULL((SELECT mm.status FROM m_melimediations AS mm WHERE mm.meli_oid = v.reference_order_number ORDER BY mm.date_created DESC LIMIT 1), '') AS mediation_status,
       (SELECT sc.comments FROM sale_order_comments AS sc WHERE sc.sale_order_id = v.sale_order_id ORDER BY sc.date_created DESC LIMIT 1) AS canceled_comments
FROM v_getSaleOrderDetailList2 AS v;

CREATE VIEW mu_v_bitacoraventas_reload AS
SELECT v.sale_order_id, v.sale_order_detail_id, v.reference_order_number, v.customer_id, v.customer_name, v.sale_order_type_id,
       v.sale_order_status_id, v.status_name, v.date_add, v.product_id, v.product_name, v.seller_sku, v.supplier_id, v.supplier_name,
       v.quantity, v.unit_price_tax_inc, v.cost_tax_inc, v.carrier_name, v.tracking_number, v.shipping_id_number,
       v.shipping_recipient, v.shipping_status, v.purchase_order_id, v.purchase_line_status_id, v.user_name, v.warehouse_name,
       v.warehouse_id
FROM v_getSaleOrderDetailList2 AS v;

-- Lines to pick: the sale line with the tracking label and the location it is to be taken from (a bin of type 1 or 6);
-- for a kit, location_id_kit lists the location of each component (0 where none holds it), comma-separated in kit_id
-- order, and is empty for a kit without components.
CREATE VIEW v_getOrderlistSalidasMenudeo AS
SELECT v.*,
       (SELECT tn.tracking_base64 FROM sale_order_tracking_number AS tn WHERE tn.sale_order_id = v.sale_order_id
         ORDER BY tn.date_created DESC LIMIT 1) AS tracking_base64,
       (SELECT x.location_id FROM mu_v_product_to_location AS x WHERE x.product_id = v.product_id AND x.warehouse_id = 28
         AND x.location_type_id IN (1,6) AND x.quantity > 0 ORDER BY x.quantity DESC LIMIT 1) AS location_id,
       (SELECT x.location_name FROM mu_v_product_to_location AS x WHERE x.product_id = v.product_id AND x.warehouse_id = 28
         AND x.location_type_id IN (1,6) AND x.quantity > 0 ORDER BY x.quantity DESC LIMIT 1) AS location_name,
       (SELECT x.barcode FROM mu_v_product_to_location AS x WHERE x.product_id = v.product_id AND x.warehouse_id = 28
         AND x.location_type_id IN (1,6) AND x.quantity > 0 ORDER BY x.quantity DESC LIMIT 1) AS location_barcode,
       IFNULL((SELECT GROUP_CONCAT(IFNULL((SELECT x.location_id FROM mu_v_product_to_location AS x WHERE x.product_id = k.kit_product_id
         AND x.warehouse_id = 28 AND x.location_type_id IN (1,6) AND x.quantity > 0 ORDER BY x.quantity DESC LIMIT 1), 0) ORDER BY k.kit_id)
         FROM product_kit AS k WHERE k.product_id = v.product_id), '') AS location_id_kit,
       pi.qty_available_almex, pi.qty_available_mkz
FROM v_getSaleOrderDetailList2 AS v
LEFT JOIN mu_v_productinfo AS pi ON pi.product_id = v.product_id;

CREATE VIEW mu_v_salestatustracking AS
SELECT t.sale_order_id, t.sale_order_detail_id, t.sale_order_status_id, s.status_name, t.user_id, u.user_fullname, t.date_created
FROM sale_order_tracking AS t
LEFT JOIN sale_order_status AS s ON s.sale_order_status_id = t.sale_order_status_id
LEFT JOIN `user` AS u ON u.user_id = t.user_id;

-- Invoices (stamped) and self-invoicing requests of a sale order.
CREATE VIEW mu_v_invoice_info AS
SELECT i.sale_order_id, i.reference_order_number, i.serie, i.folio, i.UUID, i.invoice_date, i.date_created,
       NULL AS request_str, NULL AS response_str, 0 AS response_id, i.`type`, i.SAT_status
FROM invoice_info AS i
UNION ALL
SELECT a.sale_order_id, a.reference_order_number, NULL, NULL, NULL, NULL, a.date_created,
       a.request_str, a.response_str, a.response_id, a.source, NULL
FROM autofactura_request AS a;

CREATE VIEW mu_v_product_to_publicationinfo AS
SELECT pp.id, pp.product_id, pp.channel_id, c.channel_name, pp.reference1, pp.reference2, pp.date_created, pp.user_id
FROM product_to_publication AS pp
LEFT JOIN channel AS c ON c.channel_id = pp.channel_id;

-- Mercado Libre listings (imported into m_meliitems) in the catalogue's column names.
CREATE VIEW mu_v_meliitemvariation_3 AS
SELECT m.item_id AS IDMLM, NULL AS variation_id, m.title AS NombreMLM, m.seller_custom_field, m.category_id AS categoriaMLM,
       m.price AS PriceMLM, m.base_price AS SalePriceMLM, m.sold_quantity AS CantidadVendidaMLM,
       (SELECT IFNULL(SUM(x.quantity),0) FROM product AS p JOIN mu_v_product_to_location AS x ON x.product_id = p.product_id
         WHERE p.seller_sku = m.seller_custom_field AND x.warehouse_type_id = 1 AND x.location_type_id IN (1,6)) AS CantidadMLM,
       m.shipping_cost_discount AS CostoEnvioMLM, 'TOML' AS CuentaMLM, m.status AS Estado_de_la_publicacionMLM,
       NULL AS FechadeCreacion, m.shipping_logistic_type AS LogisticaMLM, m.permalink, NULL AS TiedaOficialMLM,
       m.listing_type_id AS Tipo_de_PublicacionMLM, NULL AS Ultima_ActualizacionMLM, NULL AS Variacion1MLM, NULL AS Variacion2MLM
FROM m_meliitems AS m;

-- Stock moves in the kardex: who moved what, where from (source = order/transfer/return reference).
CREATE VIEW mu_v_stockmoves AS
SELECT sm.id, sm.product_id, sm.move_type_id, mt.move_type_name, sm.quantity, sm.source, sm.comments,
       sm.source_location_id, sm.destination_location_id, sm.inv_inicial, sm.inv_final, sm.user_id, u.user_fullname, sm.date_created
FROM stock_move AS sm
LEFT JOIN move_type AS mt ON mt.move_type_id = sm.move_type_id
LEFT JOIN `user` AS u ON u.user_id = sm.user_id;

CREATE VIEW mu_v_transferheaderinfo AS
SELECT th.transfer_id, th.reference, th.comments, th.current_status,
       CASE th.current_status WHEN 1 THEN 'Abierta' WHEN 2 THEN 'Aplicada' ELSE 'Cancelada' END AS status_name,
       th.source_location_id, CONCAT(sl.reference,'/',sl.location_name) AS source_location_reference,
       th.destination_location_id, CONCAT(dl.reference,'/',dl.location_name) AS destination_location_reference,
       (SELECT COUNT(*) FROM transfer_detail AS td WHERE td.transfer_id = th.transfer_id) AS total_items,
       (SELECT IFNULL(SUM(td.quantity),0) FROM transfer_detail AS td WHERE td.transfer_id = th.transfer_id) AS total_qty,
       th.user_id, u.user_fullname, th.date_created
FROM transfer_header AS th
LEFT JOIN mu_v_locationinfo AS sl ON sl.location_id = th.source_location_id
LEFT JOIN mu_v_locationinfo AS dl ON dl.location_id = th.destination_location_id
LEFT JOIN `user` AS u ON u.user_id = th.user_id;

CREATE VIEW mu_v_transferdetailinfo AS
SELECT td.line_id, td.transfer_id, td.product_id, p.product_name, p.seller_sku, s.supplier_name, td.quantity,
       td.source_location_id, sl.location_name AS source_location_name,
       td.destination_location_id, dl.location_name AS destination_location_name
FROM transfer_detail AS td
LEFT JOIN product AS p ON p.product_id = td.product_id
LEFT JOIN supplier AS s ON s.supplier_id = p.supplier_id
LEFT JOIN location AS sl ON sl.location_id = td.source_location_id
LEFT JOIN location AS dl ON dl.location_id = td.destination_location_id;

-- Returns (table `return`) with product, reasons, state, status and the location they were put in.
CREATE VIEW mu_v_returninfo AS
SELECT r.id_return, r.sale_order_id, r.reference_order_number, r.customer_id, r.product_id, p.product_name,
       IFNULL(r.seller_sku, p.seller_sku) AS seller_sku, p.supplier_id, s.supplier_name, r.quantity,
       r.channel_id, ch.channel_name, r.carrier_id, cr.carrier_name, r.tracking_number,
       r.reason_id, rr.reason_name, r.merchandise_state_id, ms.merchandise_state_name,
       r.current_status, rs.return_status_name, r.comments, r.location_id,
       CONCAT(li.reference,'/',li.location_name) AS location_reference_name,
       r.receiver_name, r.receiver_phone, r.receiver_state, r.user_id, u.user_fullname, r.date_created
FROM `return` AS r
LEFT JOIN product AS p ON p.product_id = r.product_id
LEFT JOIN supplier AS s ON s.supplier_id = p.supplier_id
LEFT JOIN channel AS ch ON ch.channel_id = r.channel_id
LEFT JOIN carrier AS cr ON cr.carrier_id = r.carrier_id
LEFT JOIN return_reason AS rr ON rr.id = r.reason_id
LEFT JOIN return_merchandise_state AS ms ON ms.id = r.merchandise_state_id
LEFT JOIN return_status AS rs ON rs.id = r.current_status
LEFT JOIN mu_v_locationinfo AS li ON li.location_id = r.location_id
LEFT JOIN `user` AS u ON u.user_id = r.user_id;

-- Packages received at the returns desk (ModelWarehouse): status 1 received, 2 a return is registered for it.
CREATE VIEW mu_v_return_package_reception AS
SELECT rp.tracking_number, rp.carrier_name, rp.reception_status,
       CASE rp.reception_status WHEN 1 THEN 'Recibido' WHEN 2 THEN 'Devolucion registrada' ELSE 'Sin estatus' END AS status_name, rp.user_id,
       u.user_fullname, rp.date_created
FROM return_package_reception AS rp
LEFT JOIN `user` AS u ON u.user_id = rp.user_id;

-- Pay notes (paynote_header) and their lines (paynote_detail).
CREATE VIEW mu_v_paynote_header AS
SELECT ph.paynote_id, ph.supplier_id, s.supplier_name, ph.extended_cost_tax_exc, ph.invoice_code, ph.invoice_nbr, ph.invoice_date,
       ph.comments, ph.current_status_id, ps.status_name, ph.user_id, u.user_fullname, ph.date_created
FROM paynote_header AS ph
LEFT JOIN supplier AS s ON s.supplier_id = ph.supplier_id
LEFT JOIN paynote_status AS ps ON ps.status_id = ph.current_status_id
LEFT JOIN `user` AS u ON u.user_id = ph.user_id;

CREATE VIEW mu_v_paynote_detail AS
SELECT pd.line_id, pd.paynote_id, pd.purchase_order_id, pd.purchase_order_detail_id, pd.product_id, p.product_name,
       IFNULL(pd.seller_sku, p.seller_sku) AS seller_sku, IFNULL(pd.supplier_name, s.supplier_name) AS supplier_name,
       pd.quantity, pd.cost_tax_inc, pd.cost_tax_exc, pd.discount,
       IFNULL(pd.extended_cost_tax_exc, pd.quantity * pd.cost_tax_exc * (1 - IFNULL(pd.discount,0) / 100)) AS extended_cost_tax_exc,
       pd.reference_order_number, pd.sale_order_id, pd.sale_order_detail_id,
       pos.status_name AS purchase_status_name, pt.purchase_type_name,
       (SELECT h.shipping_status FROM sale_order_header AS h WHERE h.sale_order_id = pd.sale_order_id) AS shipping_status
FROM paynote_detail AS pd
LEFT JOIN product AS p ON p.product_id = pd.product_id
LEFT JOIN supplier AS s ON s.supplier_id = pd.supplier_id
LEFT JOIN purchase_order_detail AS pod ON pod.purchase_order_detail_id = pd.purchase_order_detail_id
LEFT JOIN purchase_order_status AS pos ON pos.purchase_order_status_id = pod.purchase_order_status_id
LEFT JOIN purchase_type AS pt ON pt.id_purchase_type = pod.purchase_type;

-- Accounts payable: the supplier invoices recorded from pay notes (accounts_payable), with their status.
CREATE VIEW mu_v_accounts_payable AS
SELECT ap.ap_id, ap.paynote_id, ap.source, ap.source_id, ap.supplier_id, s.supplier_name, ap.invoice_nbr, ap.invoice_date,
       ap.extended_cost_tax_exc, ap.current_status_id, aps.accounts_payable_status_name, ap.user_id, u.user_name, ap.date_created
FROM accounts_payable AS ap
LEFT JOIN supplier AS s ON s.supplier_id = ap.supplier_id
LEFT JOIN accounts_payable_status AS aps ON aps.accounts_payable_status_id = ap.current_status_id
LEFT JOIN `user` AS u ON u.user_id = ap.user_id;

-- Purchase lines with header, product, supplier, status, type and the sale (dropshipping) they serve.
CREATE VIEW v_getPurchaseOrderDetailByPOID2 AS
SELECT d.purchase_order_detail_id, d.purchase_order_id, h.supplier_id, s.supplier_name, d.product_id, p.product_name,
       p.seller_sku, p.codebar, d.quantity, d.quantity_rec, d.expected_quantity, d.unit_cost_tax_inc, d.unit_cost_tax_exc,
       d.discount, d.date_add, d.invoice_nbr, d.invoice_amount, d.linio_order_number, d.paynote_id,
       d.purchase_order_status_id, st.status_name, d.purchase_type, pt.purchase_type_name, d.quote_id, d.combination,
       d.pedimento, d.reception_date
FROM purchase_order_detail AS d
LEFT JOIN purchase_order_header AS h ON h.purchase_order_id = d.purchase_order_id
LEFT JOIN supplier AS s ON s.supplier_id = IFNULL(h.supplier_id, (SELECT p2.supplier_id FROM product AS p2 WHERE p2.product_id = d.product_id))
LEFT JOIN product AS p ON p.product_id = d.product_id
LEFT JOIN purchase_order_status AS st ON st.purchase_order_status_id = d.purchase_order_status_id
LEFT JOIN purchase_type AS pt ON pt.id_purchase_type = d.purchase_type;

CREATE VIEW v_getPurchaseOrderHeaderByID AS
SELECT h.purchase_order_id, h.supplier_id, s.supplier_name, h.purchase_order_status_id, h.purchase_type_id, h.reference,
       h.comments, h.date_add, h.date_created, h.total_tax_exc, h.total_tax_inc, h.user_id
FROM purchase_order_header AS h
LEFT JOIN supplier AS s ON s.supplier_id = h.supplier_id;

CREATE VIEW mu_v_bitacoracompras_2 AS
SELECT d.*, v.shipping_status AS channel_status, v.sale_order_id, v.sale_order_detail_id, v.tracking_number
FROM v_getPurchaseOrderDetailByPOID2 AS d
LEFT JOIN v_getSaleOrderDetailList2 AS v ON v.reference_order_number = d.linio_order_number AND v.product_id = d.product_id;

CREATE VIEW ralvenor_v_purchase_order_header_list AS
SELECT h.purchase_order_id, h.supplier_id, s.supplier_name, h.purchase_order_status_id, st.status_name, h.reference,
       h.date_created, u.user_name,
       (SELECT IFNULL(SUM(d.quantity),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS quantity_requested,
       (SELECT IFNULL(SUM(d.quantity_rec),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS quantity_received
FROM purchase_order_header AS h
LEFT JOIN supplier AS s ON s.supplier_id = h.supplier_id
LEFT JOIN purchase_order_status AS st ON st.purchase_order_status_id = h.purchase_order_status_id
LEFT JOIN `user` AS u ON u.user_id = h.user_id;

CREATE VIEW ralvenor_v_purchase_order_detail_list AS
SELECT d.purchase_order_detail_id, d.purchase_order_id, h.supplier_id, st.status_name, d.zoho_quote_id, d.quote_id, d.product_id
FROM purchase_order_detail AS d
LEFT JOIN purchase_order_header AS h ON h.purchase_order_id = d.purchase_order_id
LEFT JOIN purchase_order_status AS st ON st.purchase_order_status_id = h.purchase_order_status_id;

-- Quotations (quotation_items) with their costs: subtotal = quantity * unit cost, total = subtotal + freight and duties.
CREATE VIEW ralvenor_v_bitacora_quote AS
SELECT q.quote_id, q.product_id, p.product_name, p.seller_sku, q.supplier_id, s.supplier_name, q.quantity, q.unit_cost,
       q.fob_cost, q.special_price, q.exchange_type, q.cbm, q.m3, q.total_cbm, q.total_capacity, q.seafreight, q.landfreight,
       q.aduana, q.arancel, q.dta, q.nom, q.aditional_cost, q.production_days, q.date_production, q.date_created,
       q.current_status_id, qs.status_name, u.user_name,
       (SELECT d.purchase_order_id FROM purchase_order_detail AS d WHERE d.quote_id = q.quote_id ORDER BY d.purchase_order_detail_id DESC LIMIT 1) AS purchase_order_id,
       (q.quantity * q.unit_cost) AS subtotal,
       (q.quantity * q.unit_cost * 0.30) AS advance_payment,
       (q.quantity * q.unit_cost * 0.70) AS final_payment,
       (IFNULL(q.seafreight,0) + IFNULL(q.landfreight,0) + IFNULL(q.aduana,0) + IFNULL(q.arancel,0) + IFNULL(q.dta,0)
        + IFNULL(q.nom,0) + IFNULL(q.aditional_cost,0)) AS payment_sin_sub,
       (q.quantity * q.unit_cost + IFNULL(q.seafreight,0) + IFNULL(q.landfreight,0) + IFNULL(q.aduana,0) + IFNULL(q.arancel,0)
        + IFNULL(q.dta,0) + IFNULL(q.nom,0) + IFNULL(q.aditional_cost,0)) AS total_usd,
       (q.quantity * q.unit_cost + IFNULL(q.seafreight,0) + IFNULL(q.landfreight,0) + IFNULL(q.aduana,0) + IFNULL(q.arancel,0)
        + IFNULL(q.dta,0) + IFNULL(q.nom,0) + IFNULL(q.aditional_cost,0)) * IFNULL(q.exchange_type,0) AS total_mxn
FROM quotation_items AS q
LEFT JOIN product AS p ON p.product_id = q.product_id
LEFT JOIN supplier AS s ON s.supplier_id = q.supplier_id
LEFT JOIN quotation_status AS qs ON qs.status_id = q.current_status_id
LEFT JOIN `user` AS u ON u.user_id = q.user_id;

-- Payment notes with what has been applied of them (payment_note_purchase) and the balance left.
CREATE VIEW ralvenor_v_bitacora_payment_notes AS
SELECT pn.payment_note_id, pn.supplier_id, s.supplier_name, pn.amount_usd, pn.exchange_type, pn.bank_type_id, b.bank_name,
       pn.payment_type_id, pt.type_name AS payment_type_name, IFNULL(pn.comments, pn.commentary) AS comments,
       pn.date_payment, pn.date_created, pn.user_id,
       (SELECT IFNULL(SUM(x.amount_payed_usd),0) FROM payment_note_purchase AS x WHERE x.payment_note_id = pn.payment_note_id) AS sum_amount_payed_usd,
       (pn.amount_usd - (SELECT IFNULL(SUM(x.amount_payed_usd),0) FROM payment_note_purchase AS x WHERE x.payment_note_id = pn.payment_note_id)) AS balance
FROM payment_note AS pn
LEFT JOIN supplier AS s ON s.supplier_id = pn.supplier_id
LEFT JOIN bank_name AS b ON b.bank_id = pn.bank_type_id
LEFT JOIN payment_type AS pt ON pt.payment_type_id = pn.payment_type_id;

-- Container payments: payment_note_purchase rows with source 'CONT' (soource_id = container).
CREATE VIEW ralvenor_v_payment_container AS
SELECT pnp.payment_note_id, pnp.soource_id, pnp.payment_concept_id, pc.concept_name, pnp.payment_type_id, pt.type_name,
       pn.amount_usd, pn.exchange_type, (pn.amount_usd * pn.exchange_type) AS amount_mxn, pn.date_payment,
       IFNULL(pnp.date_created, pn.date_created) AS date_created, u.user_name
FROM payment_note_purchase AS pnp
JOIN payment_note AS pn ON pn.payment_note_id = pnp.payment_note_id
LEFT JOIN payment_concept AS pc ON pc.payment_concept_id = pnp.payment_concept_id
LEFT JOIN payment_type AS pt ON pt.payment_type_id = pnp.payment_type_id
LEFT JOIN `user` AS u ON u.user_id = pn.user_id
WHERE pnp.source = 'CONT';

-- The container payments that ContainerPayment writes (payment_note + payment_note_purchase, source 'CONT'), as
-- ContainerForm reads them to download a payment's document: a PDF (the only kind ContainerPayment takes).
CREATE VIEW payment AS
SELECT pn.payment_note_id AS payment_id, pn.amount_usd, pn.date_created, pn.date_payment, pn.document_attachment, pn.exchange_type,
       pnp.payment_concept_id, pnp.payment_type_id, pnp.product_id, pnp.source, pnp.soource_id AS source_id, '.pdf' AS type_ext, pn.user_id
FROM payment_note_purchase AS pnp
JOIN payment_note AS pn ON pn.payment_note_id = pnp.payment_note_id
WHERE pnp.source = 'CONT';

-- Purchase order totals (from the quotations of its lines), what has been paid on them by payment type, and the rest
-- left to pay (pago_restante: total less what payment notes applied to the PO).
CREATE VIEW ralvenor_v_purchase_order_list AS
SELECT h.purchase_order_id, s.supplier_name,
       (SELECT c.container_name FROM container_oc_product AS co JOIN container AS c ON c.container_id = co.container_id
         WHERE co.purchase_order_id = h.purchase_order_id LIMIT 1) AS container_name,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS total_cost_usd,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc * IFNULL(d.exchange_type,0)),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS total_cost_mxn,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc),0) * 0.30 FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS advance_usd,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc * IFNULL(d.exchange_type,0)),0) * 0.30 FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS advance_mxn,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc),0) * 0.70 FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS final_payment_usd,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc * IFNULL(d.exchange_type,0)),0) * 0.70 FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS final_payment_mxn,
       (SELECT IFNULL(SUM(d.quantity * d.special_price),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS total_special_usd,
       (SELECT IFNULL(SUM(d.quantity * d.special_price * IFNULL(d.exchange_type,0)),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS total_special_mxn,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc),0) * 0.70 FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id) AS subtotal_usd,
       (SELECT IFNULL(SUM(d.quantity * d.unit_cost_tax_exc),0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = h.purchase_order_id)
         - (SELECT IFNULL(SUM(x.amount_payed_usd),0) FROM payment_note_purchase AS x WHERE x.source_id = h.purchase_order_id AND x.source = 'PO') AS pago_restante
FROM purchase_order_header AS h
LEFT JOIN supplier AS s ON s.supplier_id = h.supplier_id;

-- Purchase lines with their quotation costs, container and the payments made (payment_note_purchase by type:
-- 2 advance, 3 final, 8 special price, 7 tax); a stage not yet paid shows its amount due in total_usd_* (advance 30%,
-- rest 70% of the line, tax the quote's arancel + dta), which Binacle sums as pending; a line in several containers
-- gives its amounts due on its first container's row only (0 on the others), so it counts once.
CREATE VIEW ralvenor_v_purchase_order_detail AS
SELECT d.purchase_order_detail_id, d.purchase_order_id, h.supplier_id, s.supplier_name, d.product_id, p.product_name, p.seller_sku,
       d.quantity, d.unit_cost_tax_exc, d.quote_id, st.status_name, d.date_add AS date_created,
       q.cbm, q.m3, q.seafreight, q.landfreight, q.aduana, q.arancel, q.dta, q.nom, q.aditional_cost, q.production_days, q.date_production,
       IFNULL(d.exchange_type, q.exchange_type) AS exchange_type,
       co.container_id, c.container_name,
       (d.quantity * d.unit_cost_tax_exc) AS total_usd,
       (d.quantity * d.unit_cost_tax_exc * IFNULL(IFNULL(d.exchange_type, q.exchange_type),0)) AS total_mxn,
       pa.amount_usd AS advance_payment_usd, pa.amount_usd * pa.exchange_type AS advance_payment_mxn, pa.date_payment AS date_payment_advance,
       pa.exchange_type AS exchange_type_advance_payment, IF(pa.amount_usd IS NULL,'Pendiente','Pagado') AS status_advance_payment,
       pa.date_payment AS date_advance, pa.exchange_type AS exchange_type_advance, IFNULL(pa.amount_usd, IF(co.container_id > cf.container_id, 0, d.quantity * d.unit_cost_tax_exc * 0.30)) AS total_usd_advance,
       pa.amount_usd * pa.exchange_type AS total_mxn_advance, IF(pa.amount_usd IS NULL,'Pendiente','Pagado') AS status_payment_advance,
       pf.amount_usd AS final_payment_usd, pf.amount_usd * pf.exchange_type AS final_payment_mxn, pf.date_payment AS date_payment_final,
       pf.exchange_type AS exchange_type_final_payment, IF(pf.amount_usd IS NULL,'Pendiente','Pagado') AS status_final_payment,
       pf.date_payment AS date_rest, pf.exchange_type AS exchange_type_rest, IFNULL(pf.amount_usd, IF(co.container_id > cf.container_id, 0, d.quantity * d.unit_cost_tax_exc * 0.70)) AS total_usd_rest,
       pf.amount_usd * pf.exchange_type AS total_mxn_rest, IF(pf.amount_usd IS NULL,'Pendiente','Pagado') AS status_payment_rest,
       ps.amount_usd AS special_payment_usd, ps.amount_usd * ps.exchange_type AS special_payment_mxn, ps.date_payment AS date_payment_sub,
       ps.exchange_type AS exchange_type_special_payment, IF(ps.amount_usd IS NULL,'Pendiente','Pagado') AS status_special_payment,
       pt.date_payment AS date_tax, pt.exchange_type AS exchange_type_tax, IFNULL(pt.amount_usd, IF(co.container_id > cf.container_id, 0, IFNULL(q.arancel,0) + IFNULL(q.dta,0))) AS total_usd_tax,
       pt.amount_usd * pt.exchange_type AS total_mxn_tax, IF(pt.amount_usd IS NULL,'Pendiente','Pagado') AS status_payment_tax
FROM purchase_order_detail AS d
LEFT JOIN purchase_order_header AS h ON h.purchase_order_id = d.purchase_order_id
LEFT JOIN supplier AS s ON s.supplier_id = h.supplier_id
LEFT JOIN product AS p ON p.product_id = d.product_id
LEFT JOIN purchase_order_status AS st ON st.purchase_order_status_id = d.purchase_order_status_id
LEFT JOIN quotation_items AS q ON q.quote_id = d.quote_id
LEFT JOIN container_oc_product AS co ON co.purchase_order_id = d.purchase_order_id AND co.product_id = d.product_id
LEFT JOIN (SELECT purchase_order_id, product_id, MIN(container_id) AS container_id FROM container_oc_product
           GROUP BY purchase_order_id, product_id) AS cf ON cf.purchase_order_id = d.purchase_order_id AND cf.product_id = d.product_id
LEFT JOIN container AS c ON c.container_id = co.container_id
LEFT JOIN (SELECT x.source_id, x.product_id, SUM(x.amount_payed_usd) AS amount_usd, MAX(n.exchange_type) AS exchange_type, MAX(n.date_payment) AS date_payment
           FROM payment_note_purchase AS x JOIN payment_note AS n ON n.payment_note_id = x.payment_note_id
           WHERE x.payment_type_id = 2 GROUP BY x.source_id, x.product_id) AS pa ON pa.source_id = d.purchase_order_id AND (pa.product_id = d.product_id OR pa.product_id = 0)
LEFT JOIN (SELECT x.source_id, x.product_id, SUM(x.amount_payed_usd) AS amount_usd, MAX(n.exchange_type) AS exchange_type, MAX(n.date_payment) AS date_payment
           FROM payment_note_purchase AS x JOIN payment_note AS n ON n.payment_note_id = x.payment_note_id
           WHERE x.payment_type_id = 3 GROUP BY x.source_id, x.product_id) AS pf ON pf.source_id = d.purchase_order_id AND (pf.product_id = d.product_id OR pf.product_id = 0)
LEFT JOIN (SELECT x.source_id, x.product_id, SUM(x.amount_payed_usd) AS amount_usd, MAX(n.exchange_type) AS exchange_type, MAX(n.date_payment) AS date_payment
           FROM payment_note_purchase AS x JOIN payment_note AS n ON n.payment_note_id = x.payment_note_id
           WHERE x.payment_type_id = 8 GROUP BY x.source_id, x.product_id) AS ps ON ps.source_id = d.purchase_order_id AND (ps.product_id = d.product_id OR ps.product_id = 0)
LEFT JOIN (SELECT x.source_id, x.product_id, SUM(x.amount_payed_usd) AS amount_usd, MAX(n.exchange_type) AS exchange_type, MAX(n.date_payment) AS date_payment
           FROM payment_note_purchase AS x JOIN payment_note AS n ON n.payment_note_id = x.payment_note_id
           WHERE x.payment_type_id = 7 GROUP BY x.source_id, x.product_id) AS pt ON pt.source_id = d.purchase_order_id AND (pt.product_id = d.product_id OR pt.product_id = 0);

-- Quotations with container and the pay notes applied, by type as AccountingPaymentNoteDetail reads them (advance 2,
-- subtotal 3, final without subtotal 8); a note applied to the whole order (product_id 0) counts for each of its lines,
-- and pago_restante takes a share of it in proportion to the line's amount. A line in several containers gives its
-- amounts on its first container's row only (0 on the others), so PaymentQuoteList's totals count the quote once.
CREATE VIEW ralvenor_v_bitacora_quote_ligth AS
SELECT q.quote_id, q.product_id, p.product_name, p.seller_sku, q.supplier_id, s.supplier_name, q.quantity, q.unit_cost, q.special_price,
       q.exchange_type, q.cbm AS CBM, q.m3 AS M3, q.seafreight, q.landfreight, q.aduana, q.arancel AS Arancel, q.dta, q.nom, q.aditional_cost,
       q.production_days, q.date_production, q.current_status_id, qs.status_name AS quote_current_status_name, u.user_name,
       d.purchase_order_id, co.container_id, c.container_name, c.date_arrival, c.date_delivery,
       IF(co.container_id > cf.container_id, 0, q.quantity * q.unit_cost * 0.30) AS advance_USD, IF(co.container_id > cf.container_id, 0, q.quantity * q.unit_cost * 0.30 * IFNULL(q.exchange_type,0)) AS advance_mxn,
       (SELECT x.payment_note_id FROM payment_note_purchase AS x WHERE x.source_id = d.purchase_order_id AND x.product_id IN (q.product_id, 0) AND x.payment_type_id = 2 LIMIT 1) AS advance_payment_note_id,
       IF(co.container_id > cf.container_id, 0, q.quantity * q.unit_cost * 0.70) AS subtotal_usd, IF(co.container_id > cf.container_id, 0, q.quantity * q.unit_cost * 0.70 * IFNULL(q.exchange_type,0)) AS subtotal_mxn,
       (SELECT x.payment_note_id FROM payment_note_purchase AS x WHERE x.source_id = d.purchase_order_id AND x.product_id IN (q.product_id, 0) AND x.payment_type_id = 3 LIMIT 1) AS subtotal_payment_note_id,
       IF(co.container_id > cf.container_id, 0, IFNULL(q.seafreight,0) + IFNULL(q.landfreight,0) + IFNULL(q.aduana,0) + IFNULL(q.arancel,0) + IFNULL(q.dta,0) + IFNULL(q.nom,0) + IFNULL(q.aditional_cost,0)) AS final_payment_wout_sub_usd,
       IF(co.container_id > cf.container_id, 0, (IFNULL(q.seafreight,0) + IFNULL(q.landfreight,0) + IFNULL(q.aduana,0) + IFNULL(q.arancel,0) + IFNULL(q.dta,0) + IFNULL(q.nom,0) + IFNULL(q.aditional_cost,0)) * IFNULL(q.exchange_type,0)) AS final_payment_wout_sub_mxn,
       (SELECT x.payment_note_id FROM payment_note_purchase AS x WHERE x.source_id = d.purchase_order_id AND x.product_id IN (q.product_id, 0) AND x.payment_type_id = 8 LIMIT 1) AS final_payment_wout_sub_payment_note_id,
       IF(co.container_id > cf.container_id, 0, q.quantity * q.unit_cost - IFNULL((SELECT SUM(x.amount_payed_usd) FROM payment_note_purchase AS x
          WHERE x.source_id = d.purchase_order_id AND x.product_id = q.product_id),0)
          - IFNULL((SELECT SUM(x.amount_payed_usd) FROM payment_note_purchase AS x WHERE x.source_id = d.purchase_order_id AND x.product_id = 0)
          * d.quantity * d.unit_cost_tax_exc / (SELECT SUM(o.quantity * o.unit_cost_tax_exc) FROM purchase_order_detail AS o WHERE o.purchase_order_id = d.purchase_order_id),0)) AS pago_restante
FROM quotation_items AS q
LEFT JOIN product AS p ON p.product_id = q.product_id
LEFT JOIN supplier AS s ON s.supplier_id = q.supplier_id
LEFT JOIN quotation_status AS qs ON qs.status_id = q.current_status_id
LEFT JOIN `user` AS u ON u.user_id = q.user_id
LEFT JOIN purchase_order_detail AS d ON d.quote_id = q.quote_id
LEFT JOIN container_oc_product AS co ON co.purchase_order_id = d.purchase_order_id AND co.product_id = q.product_id
LEFT JOIN (SELECT purchase_order_id, product_id, MIN(container_id) AS container_id FROM container_oc_product
           GROUP BY purchase_order_id, product_id) AS cf ON cf.purchase_order_id = d.purchase_order_id AND cf.product_id = q.product_id
LEFT JOIN container AS c ON c.container_id = co.container_id;

-- Purchase lines loaded into a container, with their quotation costs; m3 is the space the line takes in it (m3_used);
-- payment_usd/mxn: the notes applied to the line or to its whole order (product_id 0).
CREATE VIEW ralvenor_v_container_oc_product AS
SELECT co.container_id, co.purchase_order_id, co.product_id, co.m3_used, p.product_name, p.seller_sku, s.supplier_name,
       d.quantity, d.unit_cost_tax_exc, st.status_name, d.date_add AS date_created, q.cbm, co.m3_used AS m3, q.seafreight, q.landfreight,
       q.aduana, q.arancel, q.dta, q.nom, q.aditional_cost, q.special_price, IFNULL(d.exchange_type, q.exchange_type) AS exchange_type,
       (d.quantity * d.unit_cost_tax_exc) AS total_usd,
       (d.quantity * d.unit_cost_tax_exc * IFNULL(IFNULL(d.exchange_type, q.exchange_type),0)) AS total_mxn,
       (SELECT IFNULL(SUM(x.amount_payed_usd),0) FROM payment_note_purchase AS x WHERE x.source_id = co.purchase_order_id AND x.product_id IN (co.product_id, 0)) AS payment_usd,
       (SELECT IFNULL(SUM(x.amount_payed_usd * n.exchange_type),0) FROM payment_note_purchase AS x JOIN payment_note AS n ON n.payment_note_id = x.payment_note_id
         WHERE x.source_id = co.purchase_order_id AND x.product_id IN (co.product_id, 0)) AS payment_mxn
FROM container_oc_product AS co
LEFT JOIN purchase_order_detail AS d ON d.purchase_order_id = co.purchase_order_id AND d.product_id = co.product_id
LEFT JOIN purchase_order_header AS h ON h.purchase_order_id = co.purchase_order_id
LEFT JOIN supplier AS s ON s.supplier_id = h.supplier_id
LEFT JOIN product AS p ON p.product_id = co.product_id
LEFT JOIN purchase_order_status AS st ON st.purchase_order_status_id = d.purchase_order_status_id
LEFT JOIN quotation_items AS q ON q.quote_id = d.quote_id;

-- Reception of a container's purchase lines.
CREATE VIEW ralvenor_v_reception_oc AS
SELECT co.container_id, d.purchase_order_id, d.purchase_order_detail_id, d.product_id, p.product_name, p.seller_sku,
       d.quantity, d.quantity_rec, d.purchase_order_status_id, st.status_name,
       d.unit_cost_tax_exc AS unit_cost_tax_exc_usd,
       d.unit_cost_tax_exc * IFNULL(d.exchange_type,0) AS unit_cost_tax_exc_mxn,
       d.quantity * d.unit_cost_tax_exc AS total_amount_product_usd,
       d.quantity * d.unit_cost_tax_exc * IFNULL(d.exchange_type,0) AS total_amount_product_mxn
FROM container_oc_product AS co
JOIN purchase_order_detail AS d ON d.purchase_order_id = co.purchase_order_id AND d.product_id = co.product_id
LEFT JOIN product AS p ON p.product_id = d.product_id
LEFT JOIN purchase_order_status AS st ON st.purchase_order_status_id = d.purchase_order_status_id;

-- QuoteList: the Zoho quotations (m_zohoquotations) and the program's own (quotation_items, written by QuoteForm and
-- QuoteList's Clonar) in one list. The program's rows carry the ids and costs QuoteList's actions read (status,
-- container, CrearOC, Clonar); Zoho rows have them NULL.
CREATE VIEW ralvenor_v_quotelist AS
SELECT z.zoho_id, z.quote_number, z.usd_cost, z.invoice_cost, z.comercial_cost, z.invoice_ralvenor_cost, z.sobre, z.sub, z.exchange_type, z.product_zoho_id, z.product_name, z.seller_sku, z.quantity_real, z.quantity, z.shipment_quantity, z.supplier_zoho_id, z.supplier_name, z.container_zoho_id, z.container_number, z.quote_type, z.container_name, z.`user`, z.date_created, z.date_update, z.date_delivery, z.quantity_supplier, z.quantity_sbe, z.date_sbe, z.container_sbe, z.zoho_date_created, z.date_shipped, z.real_container_name, z.country, z.cbm, z.m_cubico, z.verify, z.reference_sbe, z.link_sbe, z.password_sbe, z.quote_status, z.eta, z.zoho_delivered_estimated_date, z.zoho_arrival_warehouse_estimated_date, z.pedimento, z.zoho_quote_status,
       NULL AS quote_id, NULL AS product_id, NULL AS supplier_id, NULL AS container_id, NULL AS date_production, NULL AS unit_cost, NULL AS special_price, NULL AS m3, NULL AS arancel, NULL AS dta, NULL AS seafreight, NULL AS landfreight, NULL AS aduana, NULL AS nom, NULL AS aditional_cost, NULL AS production_days
FROM m_zohoquotations AS z
UNION ALL
SELECT NULL AS zoho_id, q.quote_id AS quote_number, q.unit_cost AS usd_cost, NULL AS invoice_cost, NULL AS comercial_cost, NULL AS invoice_ralvenor_cost, NULL AS sobre, NULL AS sub, q.exchange_type AS exchange_type, NULL AS product_zoho_id, p.product_name AS product_name, p.seller_sku AS seller_sku, NULL AS quantity_real, q.quantity AS quantity, NULL AS shipment_quantity, NULL AS supplier_zoho_id, s.supplier_name AS supplier_name, NULL AS container_zoho_id, c.container_id AS container_number, 'Merchant' AS quote_type, c.container_name AS container_name, u.user_name AS `user`, q.date_created AS date_created, NULL AS date_update, c.date_delivery AS date_delivery, NULL AS quantity_supplier, NULL AS quantity_sbe, NULL AS date_sbe, NULL AS container_sbe, NULL AS zoho_date_created, NULL AS date_shipped, c.container_name AS real_container_name, NULL AS country, q.cbm AS cbm, q.m3 AS m_cubico, NULL AS verify, NULL AS reference_sbe, NULL AS link_sbe, NULL AS password_sbe, qs.status_name AS quote_status, c.date_arrival AS eta, NULL AS zoho_delivered_estimated_date, NULL AS zoho_arrival_warehouse_estimated_date, c.nbr_pediment AS pedimento, qs.status_name AS zoho_quote_status,
       q.quote_id AS quote_id, q.product_id AS product_id, q.supplier_id AS supplier_id, co.container_id AS container_id, q.date_production AS date_production, q.unit_cost AS unit_cost, q.special_price AS special_price, q.m3 AS m3, q.arancel AS arancel, q.dta AS dta, q.seafreight AS seafreight, q.landfreight AS landfreight, q.aduana AS aduana, q.nom AS nom, q.aditional_cost AS aditional_cost, q.production_days AS production_days
FROM quotation_items AS q
LEFT JOIN product AS p ON p.product_id = q.product_id
LEFT JOIN supplier AS s ON s.supplier_id = q.supplier_id
LEFT JOIN quotation_status AS qs ON qs.status_id = q.current_status_id
LEFT JOIN `user` AS u ON u.user_id = q.user_id
LEFT JOIN (SELECT quote_id, MAX(purchase_order_id) AS purchase_order_id FROM purchase_order_detail WHERE quote_id IS NOT NULL GROUP BY quote_id) AS d ON d.quote_id = q.quote_id
LEFT JOIN container_oc_product AS co ON co.purchase_order_id = d.purchase_order_id AND co.product_id = q.product_id
LEFT JOIN container AS c ON c.container_id = co.container_id;
