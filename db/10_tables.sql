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
