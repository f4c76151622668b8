-- Schema merchantu: the tables the C# library reads qualified as merchantu.* (mdlMercadoLibre.ActualizaEstatus/
-- ActualizaEstatus2, DetalleEmbarque). On this machine they are the same data as merchantdao, so each one is a
-- pass-through view (updatable) onto the merchantdao table of the same name.
DROP DATABASE IF EXISTS merchantu;
CREATE DATABASE merchantu;
CREATE VIEW merchantu.carrier AS SELECT * FROM merchantdao.carrier;
CREATE VIEW merchantu.customer AS SELECT * FROM merchantdao.customer;
CREATE VIEW merchantu.product_avg_cost AS SELECT * FROM merchantdao.product_avg_cost;
CREATE VIEW merchantu.sale_order_header AS SELECT * FROM merchantdao.sale_order_header;
CREATE VIEW merchantu.sale_order_payment_list AS SELECT * FROM merchantdao.sale_order_payment_list;
CREATE VIEW merchantu.sale_order_status AS SELECT * FROM merchantdao.sale_order_status;
CREATE VIEW merchantu.sale_order_type AS SELECT * FROM merchantdao.sale_order_type;
CREATE VIEW merchantu.shipping_label_info AS SELECT * FROM merchantdao.shipping_label_info;
CREATE VIEW merchantu.`user` AS SELECT * FROM merchantdao.`user`;
