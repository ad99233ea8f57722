-- Stand-in server, the Tools menu's tables: the mobile (Android) coupons of an account and the devices they
-- were registered on (Android_Devices_List). istatus 1 = active, 0 = not active.
CREATE TABLE IF NOT EXISTS TBL_users_AndroidKopouns (
  ID bigserial PRIMARY KEY, UserID bigint NOT NULL, KopunID text NOT NULL, DeviceID text DEFAULT '', UserName text DEFAULT '',
  PlanName text DEFAULT '', PaidSum numeric(12,2) DEFAULT 0, TokefDays int DEFAULT 0, DateRegistered text DEFAULT '',
  DateTokef text DEFAULT '', dateadd timestamp NOT NULL DEFAULT now(), istatus int NOT NULL DEFAULT 0);
