-- Shape jobs: the parameter columns the client reads from W_TBL_Shape_Parameters_get (EditShapeParameters, the row editor).
ALTER TABLE Shape_Parameters ADD COLUMN ParamCount numeric(10,2) NOT NULL DEFAULT 1, ADD COLUMN IsToShow int NOT NULL DEFAULT 1;
