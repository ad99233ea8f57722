-- Stand-in server, the order editor's tables: customers (their prices and price list), supplier price lists,
-- orders with their rows, customer groups and the group an employee last used.

CREATE TABLE IF NOT EXISTS TBL_users_customers (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, CustID bigint NOT NULL, CustName text NOT NULL, CustType text DEFAULT 'לקוח',
  mo1 text DEFAULT '', Email text DEFAULT '', Phat numeric(12,2) DEFAULT 0, MihirFor1TON numeric(12,2) DEFAULT 0,
  mihirFor1TONKifuf numeric(12,2) DEFAULT 0, mihirFor1TONHituch numeric(12,2) DEFAULT 0, mihirForyeheda numeric(12,2) DEFAULT 0,
  mihiron bigint DEFAULT 0, GRPID bigint DEFAULT 0, empid bigint DEFAULT 0, dateadd timestamp NOT NULL DEFAULT now(),
  UNIQUE (UserID, CustID));

-- a supplier price list; its diameter, unit and shape prices (KoterRows, YehedaRows, SIDItems) are kept as JSON
CREATE TABLE IF NOT EXISTS TBL_users_Sapak (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, SapakNum bigint DEFAULT 0, Uname text NOT NULL, sog text DEFAULT '',
  Mo1 text DEFAULT '', Email text DEFAULT '', phat numeric(12,2) DEFAULT 0, Hovala numeric(12,2) DEFAULT 0,
  LintCMToCalcAsUnitCM numeric(12,2) DEFAULT 0, LintCMToCalcAsUnitCMMoney numeric(12,2) DEFAULT 0,
  KoterRows text DEFAULT '[]', YehedaRows text DEFAULT '[]', SIDItems text DEFAULT '[]', dateadd timestamp NOT NULL DEFAULT now());

-- an order as the client sends it (OrderJson, ws.Order without RowID/OrderID) and its rows for queries over rows
CREATE TABLE IF NOT EXISTS TBL_users_Orders (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, OrderID bigint NOT NULL, EmployeeID bigint, CustID bigint, UCustID bigint,
  CustName text, Atar text, OrderDate text, OrderMEshloah text, meskkal numeric(14,3), SumAll numeric(14,2), SumAllAndVat numeric(14,2),
  GrpID bigint, OrderJson text NOT NULL, dateadd timestamp NOT NULL DEFAULT now(), UNIQUE (UserID, OrderID));
CREATE TABLE IF NOT EXISTS TBL_users_Orders_Rows (
  ID bigserial PRIMARY KEY, OrderUID bigint NOT NULL REFERENCES TBL_users_Orders(ID) ON DELETE CASCADE, RowID bigint NOT NULL,
  SID bigint, koter numeric(8,2), qtw numeric(14,3), lnth numeric(14,3), lnthall numeric(14,3), meshkal numeric(14,3),
  meshkalall numeric(14,3), summishkal numeric(14,2), Sumkefuf numeric(14,2), SumHetoch numeric(14,2), SumYehedot numeric(14,2),
  ZehuiBarzel text, PARMS text);

CREATE TABLE IF NOT EXISTS TBL_users_customers_groups (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, CustID bigint NOT NULL, Uname text NOT NULL, iser text);
CREATE TABLE IF NOT EXISTS TBL_users_Employees_LastGrp (
  UserID bigint NOT NULL, EmpID bigint NOT NULL, CustID bigint NOT NULL, LastGrpID bigint, PRIMARY KEY (UserID, EmpID, CustID));
