-- Stand-in server seed for the order editor: a customer of the demo account and one supplier price list.
INSERT INTO TBL_users_customers (UserID, CustID, CustName, CustType, mo1, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda)
VALUES (1001, 100, 'לקוח הדגמה', 'לקוח', '050-1111111', 3, 3500, 400, 200, 2);
INSERT INTO TBL_users_customers_groups (UserID, CustID, Uname, iser) VALUES (1001, 100, 'קומה א', 'seed-grp-1');
INSERT INTO TBL_users_Sapak (UserID, SapakNum, Uname, sog, phat, LintCMToCalcAsUnitCM, KoterRows, YehedaRows, SIDItems)
VALUES (1001, 1, 'ספק הדגמה', 'ספק', 4, 50,
 '[{"Koter":8,"val":3300,"typ":1},{"Koter":12,"val":3200,"typ":1},{"Koter":12,"val":450,"typ":2},{"Koter":12,"val":250,"typ":3}]',
 '[{"yeheda":3,"val":1.5}]', '[]');
