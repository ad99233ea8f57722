-- Stand-in server seed for the start windows: a year of each paid plan, and an employee of account 1001
-- with a system message of its own (the main window shows it at start-up; the admin sees none).
INSERT INTO TBL_PaymentList (MamoiType, PayName, SumToPay, typ) VALUES
  ('מנוי רגיל עמדה אחת', 'מנוי רגיל עמדה אחת - שנה', 1200, 6),
  ('מנוי רב משתמשים', 'מנוי רב משתמשים - שנה', 2400, 6),
  ('מנוי טרמינל - ללא הגבלה', 'מנוי טרמינל - ללא הגבלה - שנה', 4800, 6);
INSERT INTO TBL_users_Employees (UserID, EmpName, EmpUserName, EmpPassword, Email, IsAdmin)
VALUES (1001, 'בודק פתיחה', 'starter', 'start1234', 'starter@example.com', 1);
INSERT INTO TBL_SystemMsg (UserID, EmployeeID, Title, Msg)
SELECT 1001, ID, 'עדכון מערכת', 'קטלוג הצורות עודכן, הורד אותו מחדש מתפריט כלים.' FROM TBL_users_Employees WHERE EmpUserName = 'starter';
