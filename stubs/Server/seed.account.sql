-- Stand-in server, account jobs: what else each plan can buy besides its year (seed.start.sql). Prices before VAT.
INSERT INTO TBL_PaymentList (MamoiType, PayName, SumToPay, typ) VALUES
 ('מנוי רב משתמשים', 'הוספת משתמש נוסף למנוי', 600, 1),
 ('מנוי רב משתמשים', 'שדרוג למנוי טרמינל - ללא הגבלה', 3500, 3),
 ('מנוי רגיל עמדה אחת', 'שדרוג למנוי רב משתמשים', 1500, 4),
 ('מנוי רב משתמשים', 'קריאת שירות', 250, 7),
 ('מנוי רב משתמשים', 'קופון אנדרויד שנתי', 360, 8),
 ('מנוי רב משתמשים', 'קופון אנדרויד חצי שנתי', 200, 9);
