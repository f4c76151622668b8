-- Database merchantmx: the second connection of ModelMain (_GetDataSetMX, _CallSPMerchMX; connection string
-- "merchantmx"). Its callers read the receiving locations of the intercompany customer (mu_v_locationinfo,
-- MOSalesOrderCreate and SaleOrderExtraction) and receive purchase orders into stock
-- (SP_ProductStockUpdate_POReception, ModelPurchase). On this machine both companies share the merchantdao
-- data: every merchantdao table and view appears here as a pass-through view, and the procedure hands on to
-- merchantdao's, so a reception made through merchantmx shows in the merchantdao stock lists.
DROP DATABASE IF EXISTS merchantmx;
CREATE DATABASE merchantmx;

DELIMITER //
CREATE PROCEDURE merchantmx.mu_sp_mirror_merchantdao()
BEGIN
  DECLARE v_done INT DEFAULT 0;
  DECLARE v_name VARCHAR(191);
  DECLARE cur CURSOR FOR SELECT table_name FROM information_schema.tables WHERE table_schema = 'merchantdao' ORDER BY table_name;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_done = 1;
  OPEN cur;
  read_loop: LOOP
    FETCH cur INTO v_name;
    IF v_done = 1 THEN LEAVE read_loop; END IF;
    SET @mu_sql = CONCAT('CREATE VIEW merchantmx.`', v_name, '` AS SELECT * FROM merchantdao.`', v_name, '`');
    PREPARE mu_stmt FROM @mu_sql;
    EXECUTE mu_stmt;
    DEALLOCATE PREPARE mu_stmt;
  END LOOP;
  CLOSE cur;
END //

CREATE PROCEDURE merchantmx.SP_ProductStockUpdate_POReception(IN p_purchase_order_id INT, IN p_product_id INT, IN p_quantity_rec INT,
  IN p_source_location_id INT, IN p_destination_location_id INT, IN p_c1 DECIMAL(18,4), IN p_c2 DECIMAL(18,4),
  IN p_c3 DECIMAL(18,4), IN p_c4 DECIMAL(18,4), IN p_dof DECIMAL(18,4), IN p_tasa_interco DECIMAL(18,4),
  IN p_tc1 DECIMAL(18,4), IN p_pedimento VARCHAR(255), IN p_pedimento_g1 VARCHAR(255))
BEGIN
  CALL merchantdao.SP_ProductStockUpdate_POReception(p_purchase_order_id, p_product_id, p_quantity_rec, p_source_location_id,
    p_destination_location_id, p_c1, p_c2, p_c3, p_c4, p_dof, p_tasa_interco, p_tc1, p_pedimento, p_pedimento_g1);
END //
DELIMITER ;

CALL merchantmx.mu_sp_mirror_merchantdao();
DROP PROCEDURE merchantmx.mu_sp_mirror_merchantdao;
