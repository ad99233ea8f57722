-- Stand-in server, the customer and order lists' tables; customers, orders and customer groups are in
-- schema.orders.sql. Loaded after schema.sql, so no reference to the tables of the other schema files.

-- supply status of an order ("awaiting supply": no row or AspakaStat 0)
CREATE TABLE IF NOT EXISTS TBL_users_Orders_Aspaka (OrderUID bigint PRIMARY KEY, AspakaStat int NOT NULL DEFAULT 0, AspakaDate text);

-- orders sent to another account (its inbox)
CREATE TABLE IF NOT EXISTS TBL_users_Orders_Sent (
  ID bigserial PRIMARY KEY, FromUserID bigint NOT NULL, ToUserID bigint NOT NULL, UorderID bigint NOT NULL, EmployeeID bigint DEFAULT 0,
  dateadd timestamp NOT NULL DEFAULT now());

-- delivery-note approvals of an order and their rows
CREATE TABLE IF NOT EXISTS TBL_users_delivery_Approvals (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, dateadd timestamp NOT NULL DEFAULT now(), DeliveryASM text, DeliveryDate date,
  DeliveryQtw float8 DEFAULT 0, OrderQtw float8 DEFAULT 0, OrderID text, OrderUid bigint NOT NULL, Diff float8 DEFAULT 0, ApprovalName text, SapakName text);
CREATE TABLE IF NOT EXISTS TBL_users_delivery_Approvals_Items (
  ID bigserial PRIMARY KEY, DeliviryID bigint NOT NULL, RowID bigint, Qtw float8 DEFAULT 0, QtwApproved float8 DEFAULT 0, Diff float8 DEFAULT 0,
  meshkalyeheda float8 DEFAULT 0);
