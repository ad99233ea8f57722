-- Stand-in server: suppliers with their price lists (W_getsapakim, W_GetSapakCard, W_AddUpdSapak) and the
-- export-product catalogue (Products_list gateway commands).
CREATE TABLE TBL_users_Sapakim (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, SapakNum bigint NOT NULL, Uname text NOT NULL, sog text DEFAULT '',
  Mo1 text DEFAULT '', Email text DEFAULT '', phat numeric(12,2) DEFAULT 0, Hovala numeric(12,2) DEFAULT 0,
  LintCMToCalcAsUnitCM numeric(12,2) DEFAULT 0, LintCMToCalcAsUnitCMMoney numeric(12,2) DEFAULT 0,
  dateadd timestamp NOT NULL DEFAULT now(), UNIQUE (UserID, SapakNum));
-- price per ton by diameter: typ 1 bar, 2 bending, 3 cutting
CREATE TABLE TBL_users_Sapakim_Koter (ID bigserial PRIMARY KEY, SapakID bigint NOT NULL, typ int NOT NULL, Koter numeric(6,2) NOT NULL, val numeric(12,2) NOT NULL);
-- price per piece by shape group
CREATE TABLE TBL_users_Sapakim_Yeheda (ID bigserial PRIMARY KEY, SapakID bigint NOT NULL, yeheda int NOT NULL, val numeric(12,2) NOT NULL);
-- price by shape
CREATE TABLE TBL_users_Sapakim_SID (
  ID bigserial PRIMARY KEY, SapakID bigint NOT NULL, Uname text, SID int, Valton numeric(12,2), percentHituch numeric(12,2),
  percentKefuf numeric(12,2), valkefuf numeric(12,2), valhetuch numeric(12,2), yeheda numeric(12,2));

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
