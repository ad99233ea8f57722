-- Stand-in server seed: one demo account (unpaid: IsDemo 1, cage module not licensed) with an admin
-- employee, and a small shape catalogue. The README names the account, user and password.

INSERT INTO AppConfig (ID, vat, ShapeVersion) VALUES (1, 18, 4);

INSERT INTO TBL_users (ID, username, Email, mo1, IsDemo, MamoiType, Tokef, CountOfAllowedWorkstations, KlonasMoudle)
VALUES (1001, 'ברזל הדגמה בע"מ', 'demo@example.com', '050-0000000', 1, 'מנוי רב משתמשים', current_date + 14, 3, 0);
SELECT setval(pg_get_serial_sequence('tbl_users', 'id'), 1001);

INSERT INTO TBL_users_Company (UserID, Title_company, Title_Line1, InvoCompany, InvoHP, TEL, Email, DefaultPhat, DefaultMihirFor1TON, HzmnaOrder)
VALUES (1001, 'ברזל הדגמה', 'אזור התעשייה', 'ברזל הדגמה בע"מ', '510000000', '03-0000000', 'demo@example.com', 3, 3500, '');

INSERT INTO TBL_users_Employees (UserID, EmpName, EmpUserName, EmpPassword, Email, IsAdmin)
VALUES (1001, 'מנהל', 'admin', 'demo1234', 'admin@example.com', 1);

INSERT INTO TBL_users_Admin_Contact (UserID, AdminName, Admin_Email, Admin_Tel) VALUES (1001, 'מנהל', 'admin@example.com', '050-0000000');
INSERT INTO TBL_users_customers_GRP (UserID, Uname) VALUES (1001, 'כללי');
INSERT INTO TBL_users_Updates_config (UserID, IsToDoUpdateOnLoad, IfUpdateAvailableShowMsg) VALUES (1001, 0, 1);

INSERT INTO TBL_Actions (ID, Uname) VALUES (1, 'כניסה למערכת'), (16, 'התראת תוקף מנוי');
INSERT INTO TBL_Email_Templates (Name, Subject, Body) VALUES
 ('NewUserToCurrentAccount', 'פרטי גישה למערכת', '<p>שלום {UserName},</p><p>מספר חשבון: {AccountNum}</p><p>שם משתמש: {UserID}</p><p>סיסמה: {UserPassword}</p>'),
 ('UpdateAdminInfo', 'עדכון פרטי מנהל', '<p>חשבון {AccountName}, משתמש {UserName}</p><p>איש קשר: {ContactPerson_name} {ContactPerson_Mo} {ContactPerson_Email}</p>');

INSERT INTO gateway_apps (username, passkey, application) VALUES ('YOUR_GATEWAY_USER', 'YOUR_GATEWAY_PASSKEY', 'Miledex-Client-Software');

-- shape catalogue
INSERT INTO Shapes_Groups (ID, Uname) VALUES (1, 'ישרים'), (2, 'כפופים'), (3, 'חישוקים');
INSERT INTO Shapes (NID, tblGroup, IMG, IMG_Viw) VALUES
 (1, 1, 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFklEQVR42mM4YcNAEmIY1TCqYfhqAAACcQQQ+fqwAAAAAABJRU5ErkJggg==', 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFklEQVR42mM4YcNAEmIY1TCqYfhqAAACcQQQ+fqwAAAAAABJRU5ErkJggg=='),
 (2, 2, 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFklEQVR42mM4YcNAEmIY1TCqYfhqAAACcQQQ+fqwAAAAAABJRU5ErkJggg==', 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFklEQVR42mM4YcNAEmIY1TCqYfhqAAACcQQQ+fqwAAAAAABJRU5ErkJggg=='),
 (3, 2, 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFUlEQVR42mNgiFpAGhrVMKph+GoAAEly+gFc35Q7AAAAAElFTkSuQmCC', 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFUlEQVR42mNgiFpAGhrVMKph+GoAAEly+gFc35Q7AAAAAElFTkSuQmCC'),
 (4, 3, 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFUlEQVR42mNgiFpAGhrVMKph+GoAAEly+gFc35Q7AAAAAElFTkSuQmCC', 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFUlEQVR42mNgiFpAGhrVMKph+GoAAEly+gFc35Q7AAAAAElFTkSuQmCC'),
 (116, 1, 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFUlEQVR42mNgiFpAGhrVMKph+GoAAEly+gFc35Q7AAAAAElFTkSuQmCC', 'iVBORw0KGgoAAAANSUhEUgAAABAAAAAQCAIAAACQkWg2AAAAFUlEQVR42mNgiFpAGhrVMKph+GoAAEly+gFc35Q7AAAAAElFTkSuQmCC');
INSERT INTO Shape_Parameters (SID, ParamName, L, T, bold, ORDR, xColor) VALUES
 (1, 'A01', 60, 10, 1, 1, 'Black'),
 (2, 'A01', 60, 10, 1, 1, 'Black'), (2, 'A02', 10, 40, 1, 2, 'Black'),
 (3, 'A01', 10, 40, 1, 1, 'Black'), (3, 'A02', 60, 70, 1, 2, 'Black'), (3, 'A03', 110, 40, 1, 3, 'Black'),
 (4, 'A01', 60, 10, 1, 1, 'Black'), (4, 'A02', 110, 40, 1, 2, 'Black'), (4, 'A03', 60, 70, 1, 3, 'Black'), (4, 'A04', 10, 40, 1, 4, 'Black'),
 (116, 'A01', 60, 10, 1, 1, 'Black'), (116, 'B01', 10, 40, 1, 2, 'Black');
-- The cage's bar shapes (Klonas_edit_motot_shapes.ShapesArray): 253-259 straight, the others bent, each with shape 116's
-- placeholder picture. Their parameters are those the cage code reads for the code: the length A01 for each, the bend
-- A02 for the bent ones, the second bend A03 for 272 and 282, and the angle h1 where Klonas_edit_3d draws or turns the
-- bend by an angle.
INSERT INTO Shapes (NID, tblGroup, IMG, IMG_Viw)
SELECT c, CASE WHEN c BETWEEN 253 AND 259 THEN 1 ELSE 2 END, IMG, IMG_Viw
FROM Shapes, unnest(ARRAY[177, 179, 180, 181, 182, 183, 184, 189] || ARRAY(SELECT generate_series(253, 289))) c WHERE NID = 116;
INSERT INTO Shape_Parameters (SID, ParamName, L, T, bold, ORDR, xColor)
SELECT NID, 'A01', 60, 10, 1, 1, 'Black' FROM Shapes WHERE NID >= 177
UNION ALL SELECT NID, 'A02', 10, 40, 1, 2, 'Black' FROM Shapes WHERE NID >= 177 AND tblGroup = 2
UNION ALL SELECT NID, 'A03', 110, 40, 1, 3, 'Black' FROM Shapes WHERE NID IN (272, 282)
UNION ALL SELECT NID, 'h1', 60, 70, 1, 4, 'Black' FROM Shapes
 WHERE NID IN (177, 179, 180, 181, 182, 183, 184, 189, 268, 273, 274, 275, 276, 277, 278, 279, 280, 281, 283, 284, 285, 286, 287, 288, 289);
INSERT INTO TYP_Kotarim (Barzeltyp, Koter, Meshkal) VALUES
 (1, 6, 0.222), (1, 8, 0.395), (1, 10, 0.617), (1, 12, 0.888), (1, 14, 1.208), (1, 16, 1.578),
 (1, 18, 1.998), (1, 20, 2.466), (1, 22, 2.984), (1, 25, 3.853), (1, 28, 4.834), (1, 32, 6.313),
 (2, 6, 0.222), (2, 8, 0.395), (2, 10, 0.617), (2, 12, 0.888), (2, 14, 1.208), (2, 16, 1.578),
 (2, 18, 1.998), (2, 20, 2.466), (2, 22, 2.984), (2, 25, 3.853), (2, 28, 4.834), (2, 32, 6.313);
INSERT INTO DRW_CFG (DRWID, KF, KT, AD, LMT) VALUES (1, 0, 1, 0, ''), (2, 1, 1, 0, ''), (3, 2, 1, 0, ''), (4, 4, 1, 0, ''), (116, 1, 1, 0, '');
INSERT INTO LANG (HE, EN, AR) VALUES ('לקוח', 'Customer', 'زبون'), ('הזמנה', 'Order', 'طلب'), ('צורה', 'Shape', 'شكل'), ('קוטר', 'Diameter', 'قطر');
INSERT INTO ReportOutPut (ID, Uname, Decr, FileName) VALUES
 (1, 'הזמנה מלאה', 'הזמנה עם שורות, צורות ומשקלים', 'R_Order_Full'),
 (2, 'סיכום הזמנה', 'סיכום משקלים לפי קוטר', 'R_Order_Summary');
