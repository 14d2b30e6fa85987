-- ProductInfo.mdb: the product codes that the registration window and the launcher look up.
CREATE TABLE CodeInfo (Product_Name TEXT COLLATE NOCASE, Product_Code TEXT COLLATE NOCASE);
INSERT INTO CodeInfo VALUES ('netpluswithlabsim', 'NETPLUSLABSIM-01');
INSERT INTO CodeInfo VALUES ('GARTELIXNetwork+', 'NETPLUSEXAMSIM-01');
