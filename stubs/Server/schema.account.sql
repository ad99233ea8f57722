-- Stand-in server, account jobs (STSVS.Account.vb): users' projects, what can be bought, coupons, invoices,
-- the stored card, Android coupons and PayPal links. Billing stays unpaid: no coupon is seeded, and a card
-- charge is approved only where a test's own call has put an approval in TBL_users_card_approvals first.

-- employees' assigned customers/projects (W_AssocateProj)
CREATE TABLE TBL_users_Employees_Custs (UserID bigint NOT NULL, EmployeeID bigint NOT NULL, CustID text NOT NULL, PRIMARY KEY (UserID, EmployeeID, CustID));

-- coupons (kopountype 1 discount, 2 payment); UsedBy set once redeemed
CREATE TABLE TBL_Kopouns (KopunID text PRIMARY KEY, SumH numeric(12,2) NOT NULL, kopountype int NOT NULL, UsedBy bigint, dateUsed timestamp);

-- approvals a test puts in before its card payment; each is used by one charge of that device
CREATE TABLE TBL_users_card_approvals (ID bigserial PRIMARY KEY, DeviceID text NOT NULL, ApproveNumber text NOT NULL);
-- a charge gives its entitlement once (W_UpdateUserparms / W_AddAndroidKopoun)
ALTER TABLE TBL_users_card_charges ADD COLUMN ApproveNumber text DEFAULT '', ADD COLUMN Applied int NOT NULL DEFAULT 0;

CREATE TABLE TBL_users_Invoices (
  vASM bigserial PRIMARY KEY, UserID bigint NOT NULL, CustName text, HP text, Email text, InvoJson text NOT NULL,
  vSumAll numeric(12,2) NOT NULL, vASMDate timestamp NOT NULL DEFAULT now());
SELECT setval(pg_get_serial_sequence('tbl_users_invoices', 'vasm'), 50000);
CREATE TABLE TBL_users_ServicePayments (ID bigserial PRIMARY KEY, UserID bigint NOT NULL, InvoID bigint NOT NULL, dateadd timestamp NOT NULL DEFAULT now());

-- the stored card: the name, owner id, last digits and expiry only (no card number, no CVV)
CREATE TABLE TBL_users_PaymentInfo (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL UNIQUE, CriditCardName text, OwnerZehut text, cardMask text, CriditExpire text,
  LastUpdated timestamp NOT NULL DEFAULT now());

CREATE TABLE TBL_users_Recipt_Paypal (
  ID bigserial PRIMARY KEY, UserID bigint, Curr text, SM numeric(12,2), StatusID int, Statustext text, PaypalID text, OrderID text,
  dateadd timestamp NOT NULL DEFAULT now());
