-- Stand-in server database (PostgreSQL): the tables the SOAP methods and the gateway templates share.
-- Names are unquoted; the server gives result columns back the spelling used here.

CREATE TABLE AppConfig (ID int PRIMARY KEY, vat numeric(6,2) NOT NULL, ShapeVersion int NOT NULL);

-- accounts: unpaid unless a test's own call sets otherwise
CREATE TABLE TBL_users (
  ID bigserial PRIMARY KEY, username text NOT NULL, Email text DEFAULT '', mo1 text DEFAULT '',
  IsDemo int NOT NULL DEFAULT 1, MamoiType text NOT NULL DEFAULT '', Tokef date NOT NULL,
  CountOfAllowedWorkstations int NOT NULL DEFAULT 1, IndexitCard bigint NOT NULL DEFAULT 0,
  PayMonthly numeric(12,2) DEFAULT 0, PayYearly numeric(12,2) DEFAULT 0,
  KlonasMoudle int NOT NULL DEFAULT 0, KlonasExpire date, Isactive int NOT NULL DEFAULT 1,
  dateadd timestamp NOT NULL DEFAULT now());

CREATE TABLE TBL_users_Company (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL REFERENCES TBL_users(ID),
  Title_company text DEFAULT '', Title_Line1 text DEFAULT '', Title_Line2 text DEFAULT '', Title_Line3 text DEFAULT '',
  InvoCompany text DEFAULT '', InvoHP text DEFAULT '', TEL text DEFAULT '', FAX text DEFAULT '', Email text DEFAULT '', IMG text DEFAULT '',
  DefaultPhat numeric(12,2) DEFAULT 0, DefaultMihirFor1TON numeric(12,2) DEFAULT 0, DefaultmihirFor1TONKifuf numeric(12,2) DEFAULT 0,
  DefaultmihirFor1TONHituch numeric(12,2) DEFAULT 0, DefaultmihirForyeheda numeric(12,2) DEFAULT 0,
  HzmnaOrder text DEFAULT '', Calc_unitsBy text DEFAULT '0', Allow_calculation_of_LIFT text DEFAULT '0',
  DefaultIsToPrintKlonasCountCards text DEFAULT '0', SplitStrightBarzelCut int DEFAULT 0, GrpStandardMeshToProID29 int DEFAULT 0,
  PreventSavingOrderWithoutBudgetID int DEFAULT 0, PreventSavingOrderWithoutSapak int DEFAULT 0,
  AllowUserToopenOrdersForDelivery int DEFAULT 1, AllowUserToAddNewProject int DEFAULT 1, ShowListby text DEFAULT '');

CREATE TABLE TBL_users_Employees (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL REFERENCES TBL_users(ID), EmpName text NOT NULL, EmpUserName text NOT NULL,
  EmpPassword text NOT NULL, Email text DEFAULT '', IsAdmin int NOT NULL DEFAULT 0, Isactive int NOT NULL DEFAULT 1,
  ActivateIsolation int NOT NULL DEFAULT 0, dateadd timestamp NOT NULL DEFAULT now(), UNIQUE (UserID, EmpUserName));

CREATE TABLE TBL_users_workstations (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, WrkSta text NOT NULL, ComputerName text, OS text,
  dateadd timestamp NOT NULL DEFAULT now(), UNIQUE (UserID, WrkSta));

CREATE TABLE TBL_Actions (ID int PRIMARY KEY, Uname text NOT NULL);
CREATE TABLE TBL_users_activity (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, EmployeeID bigint NOT NULL, ActionID int NOT NULL, msg text, IP text,
  dateadd timestamp NOT NULL DEFAULT now());

CREATE TABLE TBL_SystemMsg (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL DEFAULT 0, EmployeeID bigint NOT NULL DEFAULT 0, Title text, Msg text,
  isread int NOT NULL DEFAULT 0, dateadd timestamp NOT NULL DEFAULT now());

CREATE TABLE TBL_Email_Templates (Name text PRIMARY KEY, Subject text NOT NULL, Body text NOT NULL);

CREATE TABLE TBL_users_Admin_Contact (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, AdminName text, Admin_Email text, Admin_Tel text,
  dateUpdate timestamp NOT NULL DEFAULT now());

CREATE TABLE TBL_users_Employees_Shapes_Favorite (ID bigserial PRIMARY KEY, UserID bigint NOT NULL, EmpID bigint NOT NULL, TzoraID bigint NOT NULL);
CREATE TABLE TBL_users_seefTakziv (ID bigserial PRIMARY KEY, UserID bigint NOT NULL, Uid text, Uname text);
CREATE TABLE TBL_users_customers_GRP (GRPID serial PRIMARY KEY, UserID bigint NOT NULL, Uname text NOT NULL);
CREATE TABLE TBL_users_DRW_CFG (ID bigserial PRIMARY KEY, UserID bigint NOT NULL, DRWID int, KF int, KT int, AD int, LMT text);
CREATE TABLE TBL_users_windows_Workstations_pth (ID bigserial PRIMARY KEY, Wrkstation text NOT NULL, Pth text);
CREATE TABLE TBL_users_Updates_config (UserID bigint PRIMARY KEY, IsToDoUpdateOnLoad int DEFAULT 0, IfUpdateAvailableShowMsg int DEFAULT 1);
CREATE TABLE TBL_users_Employees_saved_Klonas (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, EmpID bigint NOT NULL, Tit text, Notes text, JsonData text,
  AllowOthersToSeeIT int DEFAULT 0, dateadd timestamp NOT NULL DEFAULT now());
CREATE TABLE TBL_users_TYP_Kotarim (ID bigserial PRIMARY KEY, UserID bigint NOT NULL, Barzeltyp int, Koter numeric(6,2), Meshkal numeric(10,3));

CREATE TABLE Gateway_err_log (ID bigserial PRIMARY KEY, url text, jsonBody text, headers text, err text, dateadd timestamp NOT NULL DEFAULT now());
CREATE TABLE AppInstallLog (
  ID bigserial PRIMARY KEY, PackId text, Version text, EventType text, InstallId text, UserID text, EmployeeID text,
  MachineName text, UserName text, DomainName text, dateadd timestamp NOT NULL DEFAULT now());
-- card charges tried through W_DoPaymentByCreditCard (the stand-in clears none)
CREATE TABLE TBL_users_card_charges (
  ID bigserial PRIMARY KEY, DeviceID text, UserID bigint, SumToPay text, Statusx text NOT NULL, dateadd timestamp NOT NULL DEFAULT now());
CREATE TABLE ReportOutPut (ID int PRIMARY KEY, Uname text NOT NULL, Decr text, FileName text NOT NULL);
CREATE TABLE gateway_apps (username text NOT NULL, passkey text NOT NULL, application text NOT NULL);
CREATE TABLE gateway_keys (authkey text PRIMARY KEY, clientid text, expires timestamp NOT NULL);

-- shape catalogue (vendor data)
CREATE TABLE Shapes (NID int PRIMARY KEY, tblGroup int, IMG text, IMG_Viw text);
CREATE TABLE Shape_Parameters (ID serial PRIMARY KEY, SID int NOT NULL, ParamName text NOT NULL, L int, T int, bold int DEFAULT 0, ORDR int, xColor text);
CREATE TABLE Shapes_Groups (ID int PRIMARY KEY, Uname text NOT NULL);
CREATE TABLE TYP_Kotarim (ID serial PRIMARY KEY, Barzeltyp int NOT NULL, Koter numeric(6,2) NOT NULL, Meshkal numeric(10,3) NOT NULL);
CREATE TABLE DRW_CFG (DRWID int PRIMARY KEY, KF int, KT int, AD int, LMT text);
CREATE TABLE LANG (ID serial PRIMARY KEY, HE text, EN text, AR text);
