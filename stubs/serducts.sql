-- The stand-in engine's data: the catalog (serducts, their tables with the query modes each serves
-- and a hidden flag, lookup lists) and the tables themselves with a few rows.
CREATE TABLE serducts (code TEXT PRIMARY KEY, name TEXT);
CREATE TABLE serduct_tables (serduct TEXT, code TEXT, name TEXT, modes TEXT, hidden INTEGER);
CREATE TABLE lookups (table_code TEXT, field TEXT, value TEXT, description TEXT);

INSERT INTO serducts VALUES ('SALES', 'Sales'), ('STOCK', 'Stock');
INSERT INTO serduct_tables VALUES
  ('SALES', 'CUSTOMER', 'Customers', 'DATA_LINK,DETAIL_REPORT', 0),
  ('SALES', 'ORDERS', 'Orders', 'SUMMARY_LINK,SUMMARY_REPORT', 0),
  ('SALES', 'AUDIT', 'Audit trail', 'TASK', 1),
  ('STOCK', 'ITEM', 'Items', 'DATA_LINK,TASK', 0);
INSERT INTO lookups VALUES
  ('CUSTOMER', 'REGION', 'N', 'North'),
  ('CUSTOMER', 'REGION', 'S', 'South');

CREATE TABLE CUSTOMER (CUST_ID INTEGER, NAME TEXT, REGION TEXT);
INSERT INTO CUSTOMER VALUES (1, 'Acme', 'N'), (2, 'Brill', 'S'), (3, 'Corda', 'N');
CREATE TABLE ORDERS (ORDER_ID INTEGER, CUST_ID INTEGER, AMOUNT REAL);
INSERT INTO ORDERS VALUES (10, 1, 250.5), (11, 2, 99), (12, 1, 12.25);
CREATE TABLE AUDIT (AUDIT_ID INTEGER, ACTION TEXT);
INSERT INTO AUDIT VALUES (1, 'login');
CREATE TABLE ITEM (ITEM_ID INTEGER, DESCRIPTION TEXT, QTY INTEGER);
INSERT INTO ITEM VALUES (100, 'Bolt', 40), (101, 'Nut', 75);
