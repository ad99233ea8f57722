-- Stand-in server seed for the order lists: a second account, the target of "send an order to another account".
INSERT INTO TBL_users (ID, username, Email, IsDemo, MamoiType, Tokef) VALUES (1002, 'ברזל שותף בע"מ', 'partner@example.com', 1, 'מנוי רב משתמשים', current_date + 14);
SELECT setval(pg_get_serial_sequence('tbl_users', 'id'), 1002);
INSERT INTO TBL_users_Employees (UserID, EmpName, EmpUserName, EmpPassword, IsAdmin) VALUES (1002, 'מנהל', 'admin', 'partner1234', 1);
