-- Stand-in server, account jobs: the price list (W_GetPaymentListByUserID). Prices before VAT.
INSERT INTO TBL_PaymentList (MamoiType, PayName, SumToPay, typ) VALUES
 ('מנוי רב משתמשים', 'הוספת משתמש נוסף למנוי', 600, 1),
 ('מנוי רב משתמשים', 'שדרוג למנוי טרמינל - ללא הגבלה', 3500, 3),
 ('מנוי רגיל עמדה אחת', 'שדרוג למנוי רב משתמשים', 1500, 4),
 ('', 'חידוש מנוי לשנה', 1200, 6),
 ('', 'קריאת שירות', 250, 7),
 ('', 'קופון אנדרויד שנתי', 360, 8),
 ('', 'קופון אנדרויד חצי שנתי', 200, 9);
