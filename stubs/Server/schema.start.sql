-- Stand-in server, the start windows' table: the payments offered to each plan (W_GetPaymentListByUserID).
CREATE TABLE IF NOT EXISTS TBL_PaymentList (
  ID serial PRIMARY KEY, MamoiType text NOT NULL, PayName text NOT NULL, SumToPay numeric(12,2) NOT NULL, typ int NOT NULL);
