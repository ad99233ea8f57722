-- Charge flags as the program stores them (List_kifufhetuch writes 1000 for bending/cutting on, 1 for units on), so an
-- account's own table (TBL_users_DRW_CFG) keeps only the shapes whose flags it really changed.
UPDATE DRW_CFG SET KF = CASE WHEN KF <> 0 THEN 1000 ELSE 0 END, KT = CASE WHEN KT <> 0 THEN 1000 ELSE 0 END,
                   AD = CASE WHEN AD <> 0 THEN 1 ELSE 0 END;
