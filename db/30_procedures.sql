-- Stored procedures of merchantdao, worked out from their callers:
--   SP_ProductStockUpdate_POReception  ModelPurchase._Call_SP_ProductStockUpdate_POReception (through merchantmx)
--   SP_NewExtraction                   SaleOrderExtractionBatch (scalar = new sale_order_id)
--   SP_MO_TransferProduction           MOCreate (after the order and its CKD lines are written)
--   SP_MO_TransformProduction          MOProductivityForm (after a daily production row)
--   SP_MO_StatusChange                 MOProductivityForm
--   SP_MO_Daily_Production_Costs       MOProductivityForm, MOProductivyTraza (fills manufacture_daily_costs)
--   SP_MO_plan_receipt_bom_and_po      MOBatchReceiptReport (ckd_id, req_*, po_<reference>_<po id>, totals, diferencia)
--   sp_calcular_fabricacion_con_inventario  MOBatchReceiptEdit (unidades_fabricables, ckds_faltantes_count, porcentaje_avance_promedio)
--   calcular_fabricables               MOBatchReceiptMissingCkds (one row per CKD)
--   SP_ReturnManifestDetail            DetalleEmbarque (C#, CommandType.StoredProcedure; in_batch, in_guia)
-- mu_sp_stock_change is their shared helper: it applies a quantity change to one product in one location
-- the way ModelStock._ProductStockUpdate/_AddStockMove do (product_location row created when missing,
-- stock_move row with the balance of warehouses 1 and 3, product.qty_onhand refreshed).
-- Manufacturing locations (Planta Toluca, warehouse 53): 4196 parts (CKD), 4589 production, 4197 finished stock.

DELIMITER //

CREATE PROCEDURE mu_sp_stock_change(IN p_product_id INT, IN p_location_id INT, IN p_delta DECIMAL(18,4),
  IN p_move_type_id INT, IN p_source VARCHAR(64), IN p_comments TEXT, IN p_user_id INT, IN p_other_location_id INT)
BEGIN
  DECLARE v_balance DECIMAL(18,4);
  IF EXISTS (SELECT 1 FROM product_location WHERE product_id = p_product_id AND location_id = p_location_id) THEN
    UPDATE product_location SET quantity = quantity + p_delta, date_updated = NOW()
     WHERE product_id = p_product_id AND location_id = p_location_id;
  ELSE
    INSERT INTO product_location (location_id, product_id, quantity, c1, c2, c3, c4, c5, c6, date_creation)
    VALUES (p_location_id, p_product_id, p_delta, 0, 0, 0, 0, 0, 0, NOW());
  END IF;
  SELECT SUM(x.quantity) INTO v_balance FROM mu_v_product_to_location AS x
   WHERE x.warehouse_type_id = 1 AND x.location_type_id IN (1, 6) AND x.warehouse_id IN (1, 3) AND x.product_id = p_product_id;
  INSERT INTO stock_move (user_id, product_id, source_location_id, destination_location_id, status_id, move_type_id, source,
    quantity, balance, c1, c2, c3, c4, c5, c6, tasa_interco, cpp1, cpp2, cpp3, cpp4, pedimento_org, pedimento_g1, comments,
    dof, tc1, date_created)
  VALUES (p_user_id, p_product_id,
    IF(p_delta < 0, p_location_id, p_other_location_id), IF(p_delta < 0, p_other_location_id, p_location_id),
    2, p_move_type_id, p_source, p_delta, v_balance, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '0', '0', p_comments, 0, 0, NOW());
  UPDATE product SET qty_onhand = (SELECT SUM(quantity) FROM mu_v_product_to_location
                                    WHERE product_id = p_product_id AND location_type_id = 1)
   WHERE product_id = p_product_id;
END //

-- Reception of purchase order goods: the quantity enters the destination location (a move of type 1 from the
-- source location), the landed costs c1..c4 go on the location row when it is new and on the stock move,
-- product.inventory_qty grows, the weighted average cost (product_avg_cost) is updated with c1..c4, and the
-- purchase line counts the quantity received (status 2 = received when complete, 3 = partial).
CREATE PROCEDURE SP_ProductStockUpdate_POReception(IN p_purchase_order_id INT, IN p_product_id INT, IN p_quantity_rec INT,
  IN p_source_location_id INT, IN p_destination_location_id INT, IN p_c1 DECIMAL(18,4), IN p_c2 DECIMAL(18,4),
  IN p_c3 DECIMAL(18,4), IN p_c4 DECIMAL(18,4), IN p_dof DECIMAL(18,4), IN p_tasa_interco DECIMAL(18,4),
  IN p_tc1 DECIMAL(18,4), IN p_pedimento VARCHAR(255), IN p_pedimento_g1 VARCHAR(255))
BEGIN
  DECLARE v_new_location INT DEFAULT 0;
  DECLARE v_onhand DECIMAL(18,4) DEFAULT 0;
  DECLARE v_cpp1, v_cpp2, v_cpp3, v_cpp4 DECIMAL(18,4) DEFAULT 0;
  DECLARE v_detail_id INT;
  DECLARE v_user_id INT;

  IF p_quantity_rec IS NULL OR p_quantity_rec <= 0 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'La cantidad recibida debe ser mayor a cero';
  END IF;

  -- stock held before the reception (every location but the customers'), for the average cost
  SELECT IFNULL(SUM(quantity), 0) INTO v_onhand FROM mu_v_product_to_location
   WHERE product_id = p_product_id AND location_type_id <> 7 AND quantity > 0;
  SELECT a.cpp1, a.cpp2, a.cpp3, a.cpp4 INTO v_cpp1, v_cpp2, v_cpp3, v_cpp4 FROM product_avg_cost AS a
   WHERE a.product_id = p_product_id ORDER BY a.date_created DESC LIMIT 1;

  SELECT h.user_id INTO v_user_id FROM purchase_order_header AS h WHERE h.purchase_order_id = p_purchase_order_id;
  SET v_new_location = IF(EXISTS (SELECT 1 FROM product_location WHERE product_id = p_product_id
                                   AND location_id = p_destination_location_id), 0, 1);
  CALL mu_sp_stock_change(p_product_id, p_destination_location_id, p_quantity_rec, 1, p_purchase_order_id,
                          CONCAT('Recepcion OC ', p_purchase_order_id), v_user_id, p_source_location_id);
  UPDATE stock_move SET c1 = IFNULL(p_c1, 0), c2 = IFNULL(p_c2, 0), c3 = IFNULL(p_c3, 0), c4 = IFNULL(p_c4, 0),
         dof = IFNULL(p_dof, 0), tasa_interco = IFNULL(p_tasa_interco, 0), tc1 = IFNULL(p_tc1, 0),
         pedimento_org = IFNULL(p_pedimento, '0'), pedimento_g1 = IFNULL(p_pedimento_g1, '0')
   WHERE id = LAST_INSERT_ID();
  IF v_new_location = 1 THEN
    UPDATE product_location SET c1 = IFNULL(p_c1, 0), c2 = IFNULL(p_c2, 0), c3 = IFNULL(p_c3, 0), c4 = IFNULL(p_c4, 0)
     WHERE product_id = p_product_id AND location_id = p_destination_location_id;
  END IF;
  UPDATE product SET inventory_qty = IFNULL(inventory_qty, 0) + p_quantity_rec WHERE product_id = p_product_id;

  INSERT INTO product_avg_cost (product_id, cpp1, cpp2, cpp3, cpp4, avg_cost, date_created)
  SELECT p_product_id, x.cpp1, x.cpp2, x.cpp3, x.cpp4, x.cpp1 + x.cpp2 + x.cpp3 + x.cpp4, NOW()
  FROM (SELECT (v_onhand * IFNULL(v_cpp1, 0) + p_quantity_rec * IFNULL(p_c1, 0)) / (v_onhand + p_quantity_rec) AS cpp1,
               (v_onhand * IFNULL(v_cpp2, 0) + p_quantity_rec * IFNULL(p_c2, 0)) / (v_onhand + p_quantity_rec) AS cpp2,
               (v_onhand * IFNULL(v_cpp3, 0) + p_quantity_rec * IFNULL(p_c3, 0)) / (v_onhand + p_quantity_rec) AS cpp3,
               (v_onhand * IFNULL(v_cpp4, 0) + p_quantity_rec * IFNULL(p_c4, 0)) / (v_onhand + p_quantity_rec) AS cpp4) AS x;

  SELECT d.purchase_order_detail_id INTO v_detail_id FROM purchase_order_detail AS d
   WHERE d.purchase_order_id = p_purchase_order_id AND d.product_id = p_product_id
   ORDER BY (IFNULL(d.quantity_rec, 0) >= d.quantity), d.purchase_order_detail_id LIMIT 1;
  IF v_detail_id IS NOT NULL THEN
    UPDATE purchase_order_detail
       SET purchase_order_status_id = IF(IFNULL(quantity_rec, 0) + p_quantity_rec >= quantity, 2, 3),
           quantity_rec = IFNULL(quantity_rec, 0) + p_quantity_rec, reception_date = NOW(),
           pedimento = IFNULL(p_pedimento, pedimento)
     WHERE purchase_order_detail_id = v_detail_id;
  END IF;
  IF NOT EXISTS (SELECT 1 FROM purchase_order_detail WHERE purchase_order_id = p_purchase_order_id
                  AND IFNULL(quantity_rec, 0) < quantity) THEN
    UPDATE purchase_order_header SET purchase_order_status_id = 2 WHERE purchase_order_id = p_purchase_order_id;
  ELSE
    UPDATE purchase_order_header SET purchase_order_status_id = 3 WHERE purchase_order_id = p_purchase_order_id;
  END IF;
END //

-- One extraction (CSV row): a sale order of type 4 (Extraccion) to customer 1 for the container's stock.
-- The container is the location holding the goods (location_name = contenedor, as the screen counts it);
-- almacen names the warehouse (warehouse_name or reference). Returns the new sale_order_id.
CREATE PROCEDURE SP_NewExtraction(IN p_contenedor VARCHAR(255), IN p_pedimento VARCHAR(255), IN p_almacen VARCHAR(255),
  IN p_sku VARCHAR(64), IN p_cantidad VARCHAR(64), IN p_usuario VARCHAR(64))
BEGIN
  DECLARE v_sale_order_id INT;
  DECLARE v_warehouse_id INT;
  DECLARE v_c1, v_c2, v_c3, v_c4, v_tasa DECIMAL(18,4) DEFAULT 0;

  SELECT w.warehouse_id INTO v_warehouse_id FROM warehouse AS w
   WHERE w.warehouse_name = p_almacen OR w.reference = p_almacen ORDER BY w.warehouse_id LIMIT 1;
  SELECT IFNULL(pl.c1, 0), IFNULL(pl.c2, 0), IFNULL(pl.c3, 0), IFNULL(pl.c4, 0) INTO v_c1, v_c2, v_c3, v_c4
    FROM product_location AS pl JOIN location AS l ON l.location_id = pl.location_id
   WHERE l.location_name = p_contenedor AND pl.product_id = p_sku LIMIT 1;
  SELECT IFNULL(CAST(`value` AS DECIMAL(18,4)), 0) INTO v_tasa FROM m_configuration WHERE `name` = 'INTERCO_TME';

  INSERT INTO sale_order_header (customer_id, sale_order_type_id, sale_order_status_id, payment_id, reference_order_number, num_contenedor,
    pedimento_original, pedimento_g1, comments, count_items, date_add, user_id, warehouse_id)
  VALUES (1, 4, 1, 1, p_contenedor, p_contenedor, p_pedimento, '0', CONCAT('Extraccion ', p_contenedor), 1, NOW(), p_usuario, v_warehouse_id);
  SET v_sale_order_id = LAST_INSERT_ID();
  INSERT INTO sale_order_detail (sale_order_id, product_id, quantity, sale_order_status_id, c1, c2, c3, c4, dof,
    tasa_interco, unit_cost_tax_exc, unit_price_tax_exc, unit_price_tax_inc, date_created)
  VALUES (v_sale_order_id, p_sku, p_cantidad, 1, v_c1, v_c2, v_c3, v_c4, 0, v_tasa, v_c1, 0, 0, NOW());
  INSERT INTO sale_order_tracking (sale_order_id, sale_order_detail_id, sale_order_status_id, user_id, date_created)
  VALUES (v_sale_order_id, LAST_INSERT_ID(), 1, p_usuario, NOW());
  SELECT v_sale_order_id AS sale_order_id;
END //

-- The CKD of a new manufacturing order go from the parts location (4196) to production (4589):
-- ckd_unit_quantity per unit times the order quantity, as two moves of type 7 (out and in). Status 2 = en proceso.
CREATE PROCEDURE SP_MO_TransferProduction(IN p_manufacture_order_id INT)
BEGIN
  DECLARE v_done INT DEFAULT 0;
  DECLARE v_ckd INT;
  DECLARE v_qty DECIMAL(18,4);
  DECLARE v_user INT;
  DECLARE cur CURSOR FOR
    SELECT d.ckd_id, SUM(d.ckd_unit_quantity) * h.quantity
      FROM manufacture_order_detail AS d JOIN manufacture_order_header AS h ON h.manufacture_order_id = d.manufacture_order_id
     WHERE d.manufacture_order_id = p_manufacture_order_id GROUP BY d.ckd_id, h.quantity;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_done = 1;

  IF NOT EXISTS (SELECT 1 FROM manufacture_order_header WHERE manufacture_order_id = p_manufacture_order_id) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'La orden de manufactura no existe';
  END IF;
  IF EXISTS (SELECT 1 FROM stock_move WHERE move_type_id = 7 AND source = p_manufacture_order_id
              AND comments LIKE 'MO % transferencia%') THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Los CKD de esta orden ya fueron transferidos';
  END IF;
  SELECT user_id INTO v_user FROM manufacture_order_header WHERE manufacture_order_id = p_manufacture_order_id;
  OPEN cur;
  read_loop: LOOP
    FETCH cur INTO v_ckd, v_qty;
    IF v_done = 1 THEN LEAVE read_loop; END IF;
    IF v_qty <> 0 THEN
      CALL mu_sp_stock_change(v_ckd, 4196, -v_qty, 7, p_manufacture_order_id,
                              CONCAT('MO ', p_manufacture_order_id, ' transferencia a produccion'), v_user, 4589);
      CALL mu_sp_stock_change(v_ckd, 4589, v_qty, 7, p_manufacture_order_id,
                              CONCAT('MO ', p_manufacture_order_id, ' transferencia a produccion'), v_user, 4196);
    END IF;
  END LOOP;
  CLOSE cur;
  UPDATE manufacture_order_header SET manufacture_order_status_id = 2 WHERE manufacture_order_id = p_manufacture_order_id;
END //

-- A day's production: the CKD it used leave production (4589, move type 8, ckd_unit_quantity x produced)
-- and the finished units enter the finished stock (4197, move type 6), source = the order.
CREATE PROCEDURE SP_MO_TransformProduction(IN p_row_id INT)
BEGIN
  DECLARE v_done INT DEFAULT 0;
  DECLARE v_mo INT;
  DECLARE v_product INT;
  DECLARE v_produced INT;
  DECLARE v_user INT;
  DECLARE v_ckd INT;
  DECLARE v_qty DECIMAL(18,4);
  DECLARE cur CURSOR FOR
    SELECT d.ckd_id, SUM(d.ckd_unit_quantity) FROM manufacture_order_detail AS d
     WHERE d.manufacture_order_id = v_mo GROUP BY d.ckd_id;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_done = 1;

  SELECT p.manufacture_order_id, p.produced_quantity, p.user_id, h.product_id INTO v_mo, v_produced, v_user, v_product
    FROM manufacture_daily_production AS p JOIN manufacture_order_header AS h ON h.manufacture_order_id = p.manufacture_order_id
   WHERE p.row_id = p_row_id;
  IF v_mo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'El registro de produccion no existe';
  END IF;
  OPEN cur;
  read_loop: LOOP
    FETCH cur INTO v_ckd, v_qty;
    IF v_done = 1 THEN LEAVE read_loop; END IF;
    IF v_qty * v_produced <> 0 THEN
      CALL mu_sp_stock_change(v_ckd, 4589, -(v_qty * v_produced), 8, v_mo,
                              CONCAT('MO ', v_mo, ' consumo produccion ', p_row_id), v_user, 4197);
    END IF;
  END LOOP;
  CLOSE cur;
  IF v_produced > 0 THEN
    CALL mu_sp_stock_change(v_product, 4197, v_produced, 6, v_mo, CONCAT('MO ', v_mo, ' produccion ', p_row_id), v_user, 4589);
  END IF;
END //

-- Status of a manufacturing order from what has been produced: 1 planeada, 2 en proceso, 3 terminada.
CREATE PROCEDURE SP_MO_StatusChange(IN p_manufacture_order_id INT)
BEGIN
  DECLARE v_qty INT;
  DECLARE v_produced INT;
  DECLARE v_first DATETIME;
  SELECT quantity INTO v_qty FROM manufacture_order_header WHERE manufacture_order_id = p_manufacture_order_id;
  SELECT IFNULL(SUM(produced_quantity), 0), MIN(production_date) INTO v_produced, v_first
    FROM manufacture_daily_production WHERE manufacture_order_id = p_manufacture_order_id;
  IF v_produced >= v_qty AND v_qty > 0 THEN
    UPDATE manufacture_order_header SET manufacture_order_status_id = 3,
           actual_start = IFNULL(actual_start, IFNULL(v_first, NOW())), actual_end = IFNULL(actual_end, NOW())
     WHERE manufacture_order_id = p_manufacture_order_id;
  ELSEIF v_produced > 0 THEN
    UPDATE manufacture_order_header SET manufacture_order_status_id = 2,
           actual_start = IFNULL(actual_start, IFNULL(v_first, NOW())), actual_end = NULL
     WHERE manufacture_order_id = p_manufacture_order_id;
  END IF;
END //

-- Costs of one production row (recomputed on every call, MOProductivyTraza "ReCostear"):
-- hourly_cost = the 'Costo por Hora' in force on the production date (manufacture_global_costs);
-- labor = operators x hours x hourly cost, per unit over the produced quantity; warehouse, indirect and
-- shipping cost per unit = the product's monthly costs for the period (yyyymm); parts = the CKD per unit
-- at their average cost (product_avg_cost, else product.cost_tax_exc).
-- c1 = parts + labor, c2 = c1 + warehouse + indirect, c3 = c2 + shipping.
CREATE PROCEDURE SP_MO_Daily_Production_Costs(IN p_row_id INT)
BEGIN
  DECLARE v_mo INT;
  DECLARE v_product INT;
  DECLARE v_produced INT;
  DECLARE v_operators INT;
  DECLARE v_hours DECIMAL(18,4);
  DECLARE v_date DATETIME;
  DECLARE v_hourly DECIMAL(18,4) DEFAULT 0;
  DECLARE v_labor DECIMAL(18,4) DEFAULT 0;
  DECLARE v_labor_unit DECIMAL(18,4) DEFAULT 0;
  DECLARE v_wh, v_ind, v_ship DECIMAL(18,4) DEFAULT 0;
  DECLARE v_parts DECIMAL(18,4) DEFAULT 0;

  SELECT p.manufacture_order_id, h.product_id, p.produced_quantity, p.operators_count, p.hours_invested, p.production_date
    INTO v_mo, v_product, v_produced, v_operators, v_hours, v_date
    FROM manufacture_daily_production AS p JOIN manufacture_order_header AS h ON h.manufacture_order_id = p.manufacture_order_id
   WHERE p.row_id = p_row_id;
  IF v_mo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'El registro de produccion no existe';
  END IF;

  SELECT IFNULL((SELECT g.`value` FROM manufacture_global_costs AS g WHERE g.parameter_name = 'Costo por Hora'
                  AND g.effective_date <= IFNULL(v_date, NOW()) ORDER BY g.effective_date DESC, g.row_id DESC LIMIT 1),
                (SELECT g.`value` FROM manufacture_global_costs AS g WHERE g.parameter_name = 'Costo por Hora'
                  ORDER BY g.effective_date ASC, g.row_id ASC LIMIT 1)) INTO v_hourly;
  SET v_hourly = IFNULL(v_hourly, 0);
  SET v_labor = IFNULL(v_operators, 0) * IFNULL(v_hours, 0) * v_hourly;
  SET v_labor_unit = IF(IFNULL(v_produced, 0) > 0, v_labor / v_produced, 0);

  SELECT IFNULL(m.warehouse_cost, 0), IFNULL(m.indirect_cost, 0), IFNULL(m.shipping_cost, 0) INTO v_wh, v_ind, v_ship
    FROM manufacture_monthly_costs AS m
   WHERE m.product_id = v_product AND m.period = DATE_FORMAT(IFNULL(v_date, NOW()), '%Y%m') LIMIT 1;

  SELECT IFNULL(SUM(d.ckd_unit_quantity * IFNULL((SELECT a.avg_cost FROM product_avg_cost AS a WHERE a.product_id = d.ckd_id
                                                  ORDER BY a.date_created DESC LIMIT 1), IFNULL(pr.cost_tax_exc, 0))), 0)
    INTO v_parts
    FROM manufacture_order_detail AS d LEFT JOIN product AS pr ON pr.product_id = d.ckd_id
   WHERE d.manufacture_order_id = v_mo;

  DELETE FROM manufacture_daily_costs WHERE production_id = p_row_id;
  INSERT INTO manufacture_daily_costs (production_id, hourly_cost, total_labor_cost, labor_cost_per_unit, warehouse_cost_per_unit,
    indirect_cost_per_unit, shipping_cost_per_unit, part_cost_per_unit, c1, c2, c3)
  VALUES (p_row_id, v_hourly, v_labor, v_labor_unit, v_wh, v_ind, v_ship, v_parts,
          v_parts + v_labor_unit, v_parts + v_labor_unit + v_wh + v_ind, v_parts + v_labor_unit + v_wh + v_ind + v_ship);
END //

-- Per CKD of the batch plan: requirement per planned product (req_<seller_sku>), the total requirement, the
-- quantity of each purchase order of the batch (po_<reference>_<purchase_order_id>: received quantity, else
-- ordered), the total of the orders and the difference (orders minus requirement).
CREATE PROCEDURE SP_MO_plan_receipt_bom_and_po(IN p_batch_id INT)
BEGIN
  DECLARE v_cols TEXT DEFAULT '';
  DECLARE v_pocols TEXT DEFAULT '';
  SET SESSION group_concat_max_len = 1000000;

  SELECT IFNULL(GROUP_CONCAT(DISTINCT CONCAT(
           'SUM(CASE WHEN bp.product_id = ', op.product_id, ' THEN bp.req ELSE 0 END) AS `req_',
           REPLACE(IFNULL(p.seller_sku, op.product_id), '`', ''), '`') ORDER BY op.product_id SEPARATOR ', '), '')
    INTO v_cols
    FROM manufacture_batch_output_plan AS op LEFT JOIN product AS p ON p.product_id = op.product_id
   WHERE op.batch_id = p_batch_id;

  SELECT IFNULL(GROUP_CONCAT(DISTINCT CONCAT(
           '(SELECT IFNULL(SUM(IFNULL(d.quantity_rec, d.quantity)), 0) FROM purchase_order_detail AS d WHERE d.purchase_order_id = ',
           rp.purchase_order_id, ' AND d.product_id = c.ckd_id) AS `po_', REPLACE(IFNULL(h.reference, ''), '`', ''), '_',
           rp.purchase_order_id, '`') ORDER BY rp.purchase_order_id SEPARATOR ', '), '')
    INTO v_pocols
    FROM manufacture_receipt_purchase_orders AS rp LEFT JOIN purchase_order_header AS h ON h.purchase_order_id = rp.purchase_order_id
   WHERE rp.batch_id = p_batch_id;

  SET @mu_sql = CONCAT(
    'SELECT c.ckd_id, pc.seller_sku AS seller_sku_ckd, pc.product_name, ',
    IF(v_cols = '', '', CONCAT(v_cols, ', ')),
    'SUM(bp.req) AS req_total, ',
    IF(v_pocols = '', '', CONCAT(v_pocols, ', ')),
    '(SELECT IFNULL(SUM(IFNULL(d.quantity_rec, d.quantity)), 0) FROM purchase_order_detail AS d ',
    ' JOIN manufacture_receipt_purchase_orders AS rp ON rp.purchase_order_id = d.purchase_order_id ',
    ' WHERE rp.batch_id = ', p_batch_id, ' AND d.product_id = c.ckd_id) AS total_po, ',
    '(SELECT IFNULL(SUM(IFNULL(d.quantity_rec, d.quantity)), 0) FROM purchase_order_detail AS d ',
    ' JOIN manufacture_receipt_purchase_orders AS rp ON rp.purchase_order_id = d.purchase_order_id ',
    ' WHERE rp.batch_id = ', p_batch_id, ' AND d.product_id = c.ckd_id) - SUM(bp.req) AS diferencia ',
    'FROM (SELECT DISTINCT b.ckd_id FROM bom AS b JOIN manufacture_batch_output_plan AS op ON op.product_id = b.product_id ',
    '      WHERE op.batch_id = ', p_batch_id, ') AS c ',
    'LEFT JOIN (SELECT b.ckd_id, op.product_id, SUM(b.quantity * op.expected_quantity) AS req FROM bom AS b ',
    '           JOIN manufacture_batch_output_plan AS op ON op.product_id = b.product_id ',
    '           WHERE op.batch_id = ', p_batch_id, ' GROUP BY b.ckd_id, op.product_id) AS bp ON bp.ckd_id = c.ckd_id ',
    'LEFT JOIN product AS pc ON pc.product_id = c.ckd_id ',
    'GROUP BY c.ckd_id, pc.seller_sku, pc.product_name ORDER BY pc.seller_sku');
  PREPARE mu_stmt FROM @mu_sql;
  EXECUTE mu_stmt;
  DEALLOCATE PREPARE mu_stmt;
END //

-- Per CKD of the product's bill of materials: requirement per unit, quantity on the batch's purchase orders
-- (received, else ordered), available stock in the parts location (4196), their total and how many units
-- that total allows.
CREATE PROCEDURE calcular_fabricables(IN p_product_id INT, IN p_batch_id INT)
BEGIN
  SELECT x.ckd_id, x.seller_sku_ckd, x.requerido, x.po_quantity, x.inv_disponible,
         (x.po_quantity + x.inv_disponible) AS total,
         CAST(IF(x.requerido > 0, FLOOR((x.po_quantity + x.inv_disponible) / x.requerido), 0) AS SIGNED) AS max_fabricable_parcial
  FROM (SELECT b.ckd_id, p.seller_sku AS seller_sku_ckd, SUM(b.quantity) AS requerido,
               (SELECT IFNULL(SUM(IFNULL(d.quantity_rec, d.quantity)), 0) FROM purchase_order_detail AS d
                  JOIN manufacture_receipt_purchase_orders AS rp ON rp.purchase_order_id = d.purchase_order_id
                 WHERE rp.batch_id = p_batch_id AND d.product_id = b.ckd_id) AS po_quantity,
               (SELECT IFNULL(SUM(pl.quantity), 0) FROM product_location AS pl
                 WHERE pl.product_id = b.ckd_id AND pl.location_id = 4196 AND pl.quantity > 0) AS inv_disponible
          FROM bom AS b LEFT JOIN product AS p ON p.product_id = b.ckd_id
         WHERE b.product_id = p_product_id
         GROUP BY b.ckd_id, p.seller_sku) AS x
  ORDER BY max_fabricable_parcial, x.seller_sku_ckd;
END //

-- For one planned product of the batch: units that can be built with what the batch's purchase orders
-- bring plus the parts stock (the scarcest CKD decides), how many CKD fall short of the planned quantity,
-- and the average coverage of the CKD requirement in percent (each CKD capped at 100).
CREATE PROCEDURE sp_calcular_fabricacion_con_inventario(IN p_product_id INT, IN p_batch_id INT)
BEGIN
  DECLARE v_expected INT DEFAULT 0;
  SELECT IFNULL(SUM(expected_quantity), 0) INTO v_expected FROM manufacture_batch_output_plan
   WHERE batch_id = p_batch_id AND product_id = p_product_id;
  SELECT CAST(IFNULL(MIN(IF(x.requerido > 0, FLOOR(x.total / x.requerido), 0)), 0) AS SIGNED) AS unidades_fabricables,
         CAST(IFNULL(SUM(x.total < x.requerido * v_expected), 0) AS SIGNED) AS ckds_faltantes_count,
         CAST(IFNULL(AVG(IF(x.requerido * v_expected > 0, LEAST(x.total / (x.requerido * v_expected), 1), 1)) * 100, 0) AS DECIMAL(18,4))
           AS porcentaje_avance_promedio
  FROM (SELECT b.ckd_id, SUM(b.quantity) AS requerido,
               (SELECT IFNULL(SUM(IFNULL(d.quantity_rec, d.quantity)), 0) FROM purchase_order_detail AS d
                  JOIN manufacture_receipt_purchase_orders AS rp ON rp.purchase_order_id = d.purchase_order_id
                 WHERE rp.batch_id = p_batch_id AND d.product_id = b.ckd_id)
             + (SELECT IFNULL(SUM(pl.quantity), 0) FROM product_location AS pl
                 WHERE pl.product_id = b.ckd_id AND pl.location_id = 4196 AND pl.quantity > 0) AS total
          FROM bom AS b WHERE b.product_id = p_product_id GROUP BY b.ckd_id) AS x;
END //

-- Synchronises one package of a manifest (guia = tracking number). A shipment manifest row is stamped as
-- synchronised. A return manifest row puts the returned products (return_detail by return or forward tracking
-- number) back into the return location of the manifest's warehouse (move type 5, source = id_return) and is
-- stamped; a row already synchronised is left alone.
CREATE PROCEDURE SP_ReturnManifestDetail(IN in_batch VARCHAR(64), IN in_guia VARCHAR(255))
BEGIN
  DECLARE v_done INT DEFAULT 0;
  DECLARE v_manifest_id INT;
  DECLARE v_warehouse INT;
  DECLARE v_user INT;
  DECLARE v_location INT;
  DECLARE v_return INT;
  DECLARE v_product INT;
  DECLARE v_qty INT;
  DECLARE cur CURSOR FOR
    SELECT d.id_return, d.product_id, IFNULL(d.quantity, 1) FROM return_detail AS d
     WHERE d.trackingNumber_return = in_guia OR d.trackingNumber_forward = in_guia;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_done = 1;

  UPDATE shipment_manifest SET date_sync = NOW() WHERE batch = in_batch AND tracking_number = in_guia AND date_sync IS NULL;

  SELECT m.id, m.warehouse_id, m.user_id INTO v_manifest_id, v_warehouse, v_user FROM return_manifest AS m
   WHERE m.batch = in_batch AND m.trackingnumber_return = in_guia AND m.date_sync IS NULL ORDER BY m.id LIMIT 1;
  IF v_manifest_id IS NOT NULL THEN
    SELECT l.location_id INTO v_location FROM location AS l
     WHERE l.warehouse_id = v_warehouse AND l.active = 1 AND (l.is_return = 1 OR l.location_type_id = 2)
     ORDER BY l.is_return DESC, l.location_id LIMIT 1;
    IF v_location IS NULL THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'El almacen del manifiesto no tiene ubicacion de devoluciones';
    END IF;
    SET v_done = 0;
    OPEN cur;
    read_loop: LOOP
      FETCH cur INTO v_return, v_product, v_qty;
      IF v_done = 1 THEN LEAVE read_loop; END IF;
      CALL mu_sp_stock_change(v_product, v_location, v_qty, 5, v_return, CONCAT('Devolucion manifiesto ', in_batch, ' guia ', in_guia),
                              v_user, 0);
    END LOOP;
    CLOSE cur;
    UPDATE return_manifest SET date_sync = NOW() WHERE id = v_manifest_id;
  END IF;
END //

DELIMITER ;
