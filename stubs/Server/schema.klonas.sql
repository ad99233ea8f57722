-- Stand-in server, cage and element designers: designed cages and elements by their 8-character key,
-- the cage drawing settings per employee, and the key and update date of the saved-cages library.
CREATE TABLE TBL_users_Orders_Klonas (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, EmpID bigint, RowID int, orderID bigint, BarzelType int,
  ser text UNIQUE NOT NULL, JsonData text, Img_frt_image bytea, Img_top_image bytea, Img_3d_base64 bytea,
  dateadd timestamp NOT NULL DEFAULT now(), date_update timestamp NOT NULL DEFAULT now());
CREATE TABLE TBL_users_Orders_Elements (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, RowID int, SID int, ser text UNIQUE NOT NULL, Jsontxt text,
  UOrderID bigint, dateadd timestamp NOT NULL DEFAULT now());
CREATE TABLE TBL_users_Employees_Klonas_Config (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, EmpID bigint NOT NULL, FormKey text NOT NULL, JsonData text,
  DateUpdate timestamp NOT NULL DEFAULT now());
ALTER TABLE TBL_users_Employees_saved_Klonas ADD COLUMN ser text, ADD COLUMN DateUpdate timestamp NOT NULL DEFAULT now();
-- T-SQL's GETDATE(), which the library's rename/share sends in its set list (EX_TBL_users_Employees_saved_Klonas96)
CREATE FUNCTION GETDATE() RETURNS timestamp LANGUAGE sql AS 'select localtimestamp';
