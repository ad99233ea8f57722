-- Stand-in server: the export-product catalogue (Products_list gateway commands). The supplier cards W_AddUpdSapak
-- saves live in TBL_users_Sapak (schema.orders.sql).
CREATE TABLE IF NOT EXISTS ProductIDs (ID int PRIMARY KEY, ProName text NOT NULL, UnitID int NOT NULL DEFAULT 1);
CREATE TABLE TBL_users_ProDuct_exportTable (
  ID serial PRIMARY KEY, UserID bigint NOT NULL, UserProID text NOT NULL, ProDescription text DEFAULT '', UnitID int DEFAULT 1,
  ProIds text DEFAULT '', dateadd timestamp NOT NULL DEFAULT now());
CREATE TABLE TBL_users_ProDuct_exportTable_deleted (
  ID serial PRIMARY KEY, UserID bigint NOT NULL, UserProID text, ProDescription text, UnitID int, ProIds text, DeletedBy text,
  dateadd timestamp NOT NULL DEFAULT now());

-- Re-applying the export products to orders (X100 tool, UpdateProducts_for_order): each order's product totals,
-- and the order's "products done" mark (the orders table itself comes with the orders job's schema, loaded before this one).
CREATE TABLE IF NOT EXISTS TBL_users_Orders_Rows_proItems (
  ID bigserial PRIMARY KEY, UserID bigint, EmpID bigint, OrderID text, UOrderID bigint, Order_date date, ProID text,
  Val numeric(14,3), Val_phat numeric(14,3), phatper numeric(12,2), meheronID bigint, sm numeric(12,2));
ALTER TABLE IF EXISTS TBL_users_Orders ADD COLUMN IF NOT EXISTS tmpprodb int NOT NULL DEFAULT 0;
