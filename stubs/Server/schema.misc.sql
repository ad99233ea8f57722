-- Stand-in server: weighing records (NewShkila, List_Shkila) and the shape fields a new shape brings (AddNewShape).
CREATE TABLE TBL_users_WeightReport (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, AsmID bigint NOT NULL, dateadd timestamp NOT NULL DEFAULT now(),
  OrderDate timestamp, DeliveryID bigint DEFAULT 0, DeliveryDate timestamp, TimeSent text DEFAULT '', CustID bigint DEFAULT 0,
  CustName text DEFAULT '', CarID text DEFAULT '', DriverName text DEFAULT '', QTW numeric(14,2) DEFAULT 0, ShokelName text DEFAULT '',
  UNIQUE (UserID, AsmID));
ALTER TABLE Shapes ADD COLUMN MathMaticFunction1 int DEFAULT 0;
ALTER TABLE Shape_Parameters ADD COLUMN ParamCount numeric(10,2) DEFAULT 1;
ALTER TABLE Shape_Parameters ADD COLUMN IsToShow int DEFAULT 1;
