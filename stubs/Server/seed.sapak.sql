-- Stand-in server: a few catalogue products (bars by diameter, mesh, spacers) the export codes are built from.
INSERT INTO ProductIDs (ID, ProName, UnitID) VALUES
 (1, 'ברזל ישר קוטר 8', 1), (2, 'ברזל ישר קוטר 10', 1), (3, 'ברזל ישר קוטר 12', 1), (4, 'ברזל כפוף קוטר 8', 1),
 (5, 'ברזל כפוף קוטר 10', 1), (6, 'ברזל כפוף קוטר 12', 1), (27, 'רשת מרותכת', 1), (29, 'רשת סטנדרטית', 1),
 (31, 'חישוקים', 2), (32, 'ספירלה', 3), (33, 'כלונס', 2)
ON CONFLICT (ID) DO NOTHING;
