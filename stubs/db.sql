-- Stand-in for the host's SQL Server database: the tables, stored functions and sample rows
-- that the print reads. Unquoted names, so TorveVio's filters find their columns.
CREATE TABLE Store (StoreCode int PRIMARY KEY, StoreBrandName text NOT NULL, Address1 text NOT NULL,
  Address2 text NOT NULL, Address3 text NOT NULL, CityName text NOT NULL, Pincode text NOT NULL,
  LandLine text NOT NULL, TINNumber text NOT NULL, Precision int NOT NULL);
CREATE TABLE Supplier (SupplierCode text PRIMARY KEY, SupplierName text NOT NULL, SPAddress1 text NOT NULL,
  SPAddress2 text NOT NULL, SPAddress3 text NOT NULL, SPCityName text NOT NULL, SPPinCode text NOT NULL,
  TDTINNumber text NOT NULL);
CREATE TABLE Options (StoreCode int, ParamKey text, Value text, PRIMARY KEY (StoreCode, ParamKey));
CREATE TABLE WebSettings (LIKE Options INCLUDING ALL);
CREATE TABLE GRNHeader (StoreCode int, GRNDate date, GRNSeries text, GRNNumber int, TransID int,
  SupplierCode text, TransactionValidity int, TotalQuantity numeric, GrossAmount numeric, NetTax numeric,
  DiscountAmount numeric, ROD numeric, NetAmount numeric, PRIMARY KEY (StoreCode, GRNDate, GRNSeries, GRNNumber));
CREATE TABLE GRNDetail (StoreCode int, GRNDate date, GRNSeries text, GRNNumber int, SNo int, BrandName text,
  ProductName text, StockReceived numeric, MRP numeric, BatchDescription text, TotalAmount numeric, CESSAmt numeric);
CREATE TABLE PendingGRNHeader (LIKE GRNHeader INCLUDING ALL);
CREATE TABLE PendingGRNDetail (LIKE GRNDetail INCLUDING ALL);
CREATE TABLE IndentInfo (StoreCode int, GRNDate date, GRNSeries text, GRNNumber int, TransID int);

-- Header and lines of one GRN as XML; temp reads the pending (temporary) GRN tables.
CREATE FUNCTION ssp_GetGRNHeader4Print(d date, s int, series text, n int, temp boolean) RETURNS text
LANGUAGE sql AS $$
  SELECT xmlelement(name "InvoiceCopy", xmlagg(xmlelement(name "Header", xmlattributes(TransID AS "TransID",
    SupplierCode AS "SupplierCode", GRNDate AS "GRNDate", TransactionValidity AS "TransactionValidity",
    TotalQuantity AS "TotalQuantity", GrossAmount AS "GrossAmount", NetTax AS "NetTax",
    DiscountAmount AS "DiscountAmount", ROD AS "ROD", NetAmount AS "NetAmount"))))::text
  FROM (SELECT * FROM GRNHeader WHERE NOT temp UNION ALL SELECT * FROM PendingGRNHeader WHERE temp) h
  WHERE GRNDate = d AND StoreCode = s AND GRNSeries = series AND GRNNumber = n
$$;
CREATE FUNCTION ssp_GetGRNDetail4Print(d date, s int, series text, n int, temp boolean) RETURNS text
LANGUAGE sql AS $$
  SELECT xmlelement(name "InvoiceDetails", xmlagg(xmlelement(name "Product", xmlattributes(SNo AS "SNo",
    BrandName AS "BrandName", ProductName AS "ProductName", StockReceived AS "StockReceived", MRP AS "MRP",
    BatchDescription AS "BatchDescription", TotalAmount AS "TotalAmount", CESSAmt AS "CESSAmt")) ORDER BY SNo))::text
  FROM (SELECT * FROM GRNDetail WHERE NOT temp UNION ALL SELECT * FROM PendingGRNDetail WHERE temp) l
  WHERE GRNDate = d AND StoreCode = s AND GRNSeries = series AND GRNNumber = n
$$;
CREATE FUNCTION ssp_GetStoreDetails4PrintOut(s int) RETURNS text LANGUAGE sql AS $$
  SELECT xmlelement(name "StoreDetails", xmlagg(xmlelement(name "Store", xmlattributes(
    StoreBrandName AS "StoreBrandName", Address1 AS "Address1", Address2 AS "Address2", Address3 AS "Address3",
    CityName AS "CityName", Pincode AS "Pincode", LandLine AS "LandLine", TINNumber AS "TINNumber"))))::text
  FROM Store WHERE StoreCode = s
$$;
CREATE FUNCTION ssp_GetSupplierDetails4PrintOut(code text) RETURNS text LANGUAGE sql AS $$
  SELECT xmlelement(name "SupplierDetails", xmlagg(xmlelement(name "Supplier", xmlattributes(
    SupplierName AS "SupplierName", SPAddress1 AS "SPAddress1", SPAddress2 AS "SPAddress2",
    SPAddress3 AS "SPAddress3", SPCityName AS "SPCityName", SPPinCode AS "SPPinCode",
    TDTINNumber AS "TDTINNumber"))))::text
  FROM Supplier WHERE SupplierCode = code
$$;

INSERT INTO Store VALUES
  (1, 'Torve Mart', '12 Main St', 'Block B', '', 'Pune', '411001', '020-5550123', 'TIN-27001', 2),
  (2, 'Vio Stores', '7 Lake Rd', '', '', 'Nashik', '', '', '', 3),
  (3, 'Eltero Bazaar', '3 Hill Rd', '', '', 'Thane', '400601', '', '', 2);
INSERT INTO Supplier VALUES ('SUP1', 'Acme Foods', 'Plot 4', 'MIDC', '', 'Mumbai', '400001', 'TIN-27999');
INSERT INTO Options VALUES (1, 'InvoicePrintHeaderMessage1', 'Goods Receipt'), (1, 'PurchaseReturnPrintHeader', 'Debit Note'),
  (1, 'Precision', '2'), (1, 'Precision4Cost', '2'), (1, 'Precision4Quantity', '3'), (2, 'Precision', '3'),
  (3, 'InvoicePrintHeaderMessage1', 'Inward Note');
INSERT INTO WebSettings VALUES (0, 'Precision', '2'), (1, 'Precision4Cost', '2');
INSERT INTO GRNHeader VALUES
  (1, '2026-12-16', 'GR', 45, 3, 'SUP1', 0, 15, 1234.5, 61.73, 10, 0.267, 1286.5),
  (1, '2026-12-16', 'GR', 46, 3, 'SUP1', 1, 4, 200, 10, 0, 0, 210),
  (1, '2026-12-16', 'PR', 12, 4, 'SUP1', 0, 2, 90, 4.5, 0, 0.5, 95),
  (2, '2026-12-16', 'PR', 12, 4, 'SUP1', 0, 1, 45, 2.25, 0, 0.75, 48),
  (3, '2026-12-16', 'PR', 12, 4, 'SUP1', 0, 1, 45, 2.25, 0, 0.75, 48),
  (3, '2026-12-16', 'GR', 45, 3, '', 0, 1, 45, 2.25, 0, 0.75, 48);
INSERT INTO GRNDetail VALUES
  (1, '2026-12-16', 'GR', 45, 1, 'Amul', 'Butter 500g', 10, 99.5, 'B-101', 995, 5),
  (1, '2026-12-16', 'GR', 45, 2, 'Tata', 'Tea 250g', 5, 47.9, 'T-7', 239.5, 2.5),
  (1, '2026-12-16', 'GR', 46, 1, 'Amul', 'Cheese 200g', 4, 50, 'C-3', 200, 0),
  (1, '2026-12-16', 'PR', 12, 1, 'Tata', 'Salt 1kg', 2, 45, 'S-9', 90, 0),
  (2, '2026-12-16', 'PR', 12, 1, 'Tata', 'Sugar 1kg', 1, 45, 'G-4', 45, 0),
  (3, '2026-12-16', 'PR', 12, 1, 'Tata', 'Sugar 1kg', 1, 45, 'G-4', 45, 0),
  (3, '2026-12-16', 'GR', 45, 1, 'Tata', 'Sugar 1kg', 1, 45, 'G-4', 45, 0);
INSERT INTO PendingGRNHeader VALUES (1, '2026-12-16', 'TG', 7, 37, 'SUP1', 0, 3, 150, 7.5, 0, 0, 157.5),
  (2, '2026-12-16', 'TG', 7, 37, 'SUP1', 0, 6, 60, 3, 0, 0, 63);
INSERT INTO PendingGRNDetail VALUES (1, '2026-12-16', 'TG', 7, 1, 'Parle', 'Biscuits 1kg', 3, 50, 'P-2', 150, 0),
  (2, '2026-12-16', 'TG', 7, 1, 'Parle', 'Rusk 200g', 6, 10, 'R-1', 60, 0);
INSERT INTO IndentInfo VALUES (1, '2026-12-16', 'GR', 45, 3);
