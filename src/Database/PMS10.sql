-- Main database (PMS10.accdb): masters, accounts, stock, production conversion, settings.
CREATE TABLE adjustvalue (
  Tono TEXT COLLATE NOCASE,
  totype TEXT COLLATE NOCASE,
  [Type] NUMERIC
);
CREATE TABLE bankcheque (
  Sno NUMERIC,
  Sdate DATETIME,
  Pcode NUMERIC,
  Fromno NUMERIC,
  Tono NUMERIC,
  ChkDate DATETIME,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE bankcopy (
  Sno NUMERIC,
  Sdate DATETIME,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE bankrec (
  Sno NUMERIC,
  Pcode NUMERIC,
  Amount NUMERIC,
  bankmdate DATETIME
);
CREATE TABLE batchtable (
  Sno NUMERIC,
  BatchTableName TEXT COLLATE NOCASE,
  ProductNo NUMERIC,
  BatchSizeUnit NUMERIC,
  fnoofitems NUMERIC,
  snoofitems NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE batchtabledetail1 (
  Sno NUMERIC,
  BatchTableName TEXT COLLATE NOCASE,
  Pno NUMERIC,
  Quantity NUMERIC
);
CREATE TABLE batchtabledetail2 (
  Sno NUMERIC,
  BatchTableName TEXT COLLATE NOCASE,
  Pno NUMERIC,
  Pno1 NUMERIC,
  Quantity NUMERIC,
  Unit TEXT COLLATE NOCASE
);
CREATE TABLE BillSeries (
  serialno NUMERIC,
  SeriesName TEXT COLLATE NOCASE,
  PRIMARY KEY (serialno)
);
CREATE TABLE breakage (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Breakagedetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC
);
CREATE TABLE challan (
  Sno TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Challandetail (
  Sno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  qtybilled NUMERIC,
  convqty NUMERIC
);
CREATE TABLE chequeIssue (
  Sno NUMERIC,
  Sdate DATETIME,
  Pcode NUMERIC,
  bcode NUMERIC,
  chno TEXT COLLATE NOCASE,
  chdate DATETIME,
  Amount NUMERIC,
  cleardate DATETIME,
  Remarks TEXT COLLATE NOCASE,
  postinginaccount BIT DEFAULT 0,
  PRIMARY KEY (Sno)
);
CREATE TABLE Comp (
  Compno NUMERIC,
  Compname TEXT COLLATE NOCASE,
  CompChno NUMERIC,
  PRIMARY KEY (Compno)
);
CREATE TABLE Company (
  Sno NUMERIC,
  Name TEXT COLLATE NOCASE,
  Address1 TEXT COLLATE NOCASE,
  Address2 TEXT COLLATE NOCASE,
  City TEXT COLLATE NOCASE,
  State TEXT COLLATE NOCASE,
  Phone1 TEXT COLLATE NOCASE,
  Phone2 TEXT COLLATE NOCASE,
  yearfrom DATETIME,
  yearto DATETIME,
  PRIMARY KEY (Sno)
);
CREATE TABLE CompChemical (
  Sno NUMERIC,
  Chemicalname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE compcontraind (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE compdiagnosis (
  Sno NUMERIC,
  diagnosisname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE compindication (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE compsideeffect (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE credit (
  creditno TEXT COLLATE NOCASE,
  Pcode NUMERIC,
  PRIMARY KEY (creditno)
);
CREATE TABLE Creditdetail (
  creditno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  status TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  quantityfree NUMERIC
);
CREATE TABLE Cusparty (
  ReportName TEXT COLLATE NOCASE,
  cuspartyno NUMERIC,
  checkbox BIT DEFAULT 0,
  textvalue NUMERIC,
  grid1 TEXT,
  grid2 TEXT,
  grid3 TEXT,
  grid4 TEXT,
  PRIMARY KEY (ReportName, cuspartyno)
);
CREATE TABLE debit (
  creditno TEXT COLLATE NOCASE,
  PRIMARY KEY (creditno)
);
CREATE TABLE Debitdetail (
  creditno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  status TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  quantityfree NUMERIC
);
CREATE TABLE diagdonemaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE diagmaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Discount (
  Customertype NUMERIC,
  Roomtype NUMERIC,
  Roomno NUMERIC,
  Fromdate DATETIME,
  Todate DATETIME,
  disper NUMERIC
);
CREATE TABLE District (
  Districtno NUMERIC,
  Districtname TEXT COLLATE NOCASE,
  PRIMARY KEY (Districtno)
);
CREATE TABLE Doctor (
  Sno NUMERIC,
  Pname TEXT COLLATE NOCASE,
  Address1 TEXT COLLATE NOCASE,
  Address2 TEXT COLLATE NOCASE,
  City TEXT COLLATE NOCASE,
  Phone1 TEXT COLLATE NOCASE,
  Qualification TEXT COLLATE NOCASE,
  RegNo TEXT COLLATE NOCASE,
  specname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE dosage (
  dosageno NUMERIC,
  dosagename TEXT COLLATE NOCASE,
  dosageprintname TEXT COLLATE NOCASE,
  PRIMARY KEY (dosageno)
);
CREATE TABLE EProduct (
  Sno NUMERIC,
  DescriptionId NUMERIC,
  ColorId NUMERIC,
  SutableForId NUMERIC,
  DisplayUnit2Id NUMERIC,
  IsOffered BIT DEFAULT 0,
  New_Arivals TEXT COLLATE NOCASE,
  UrlLink TEXT COLLATE NOCASE,
  Sub_Name TEXT COLLATE NOCASE,
  Work_Tag TEXT COLLATE NOCASE,
  AddOnProduct TEXT COLLATE NOCASE,
  Availability_Delivery_Status TEXT COLLATE NOCASE,
  Related_Porduct TEXT COLLATE NOCASE,
  Similar_Product TEXT COLLATE NOCASE,
  ProdImage1 TEXT COLLATE NOCASE,
  ProdImage2 TEXT COLLATE NOCASE,
  ProdImage3 TEXT COLLATE NOCASE,
  ProdImage4 TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE EProductDetail (
  AutoId INTEGER PRIMARY KEY,
  Sno NUMERIC,
  MainPno1 NUMERIC,
  Pno1 NUMERIC,
  Type1 NUMERIC
);
CREATE TABLE EProductMaster (
  Sno NUMERIC,
  MText TEXT COLLATE NOCASE,
  [Group] TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Factorymaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  suppliercode NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE FactoryProductDetails (
  Sno NUMERIC,
  Pno1 NUMERIC
);
CREATE TABLE factoryvehicledetail (
  Sno NUMERIC,
  vehicleno NUMERIC,
  Vehiclename TEXT COLLATE NOCASE
);
CREATE TABLE Godown (
  GodownNo NUMERIC,
  Godownname TEXT COLLATE NOCASE,
  billseriesno NUMERIC,
  LBPcode NUMERIC,
  Shop BIT DEFAULT 0,
  UnderGodown TEXT COLLATE NOCASE,
  PRIMARY KEY (GodownNo)
);
CREATE TABLE godownstructure (
  GodownNo NUMERIC,
  Godownname TEXT COLLATE NOCASE,
  StructureName TEXT COLLATE NOCASE
);
CREATE TABLE [Group] (
  Gno NUMERIC,
  Groupname TEXT COLLATE NOCASE,
  PRIMARY KEY (Gno)
);
CREATE TABLE groupaccount (
  groupaccno NUMERIC,
  Groupname TEXT COLLATE NOCASE,
  PRIMARY KEY (groupaccno)
);
CREATE TABLE hold (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Holddetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC
);
CREATE TABLE interestrate (
  Sno NUMERIC,
  Pcode NUMERIC,
  Fdate DATETIME,
  Tdate DATETIME,
  Rate NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE Invtaxdetail (
  Invno TEXT COLLATE NOCASE,
  [Type] NUMERIC,
  accountname TEXT COLLATE NOCASE,
  taxamt NUMERIC,
  taxonamt NUMERIC
);
CREATE TABLE Journal (
  Mno TEXT COLLATE NOCASE,
  MDATE DATETIME,
  CSNO NUMERIC,
  fromwhere NUMERIC,
  MOP TEXT COLLATE NOCASE,
  NARRATION TEXT COLLATE NOCASE,
  noofitem NUMERIC,
  numberd NUMERIC,
  PRIMARY KEY (Mno)
);
CREATE TABLE journaldetail (
  Mno TEXT COLLATE NOCASE,
  MNO2 NUMERIC,
  MDATE DATETIME,
  Pcode NUMERIC,
  ACCTYPE TEXT COLLATE NOCASE,
  DRAMOUNT NUMERIC,
  CRAMOUNT NUMERIC
);
CREATE TABLE LevelProducts (
  Levelno NUMERIC,
  Pno1 NUMERIC
);
CREATE TABLE message (
  voucherremarks TEXT COLLATE NOCASE
);
CREATE TABLE Mledger (
  Sno NUMERIC,
  Pcode NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE Mledgerdetail (
  Sno NUMERIC,
  Pcode NUMERIC
);
CREATE TABLE MonthtargetPer (
  Targetmonth DATETIME,
  [Percent] NUMERIC
);
CREATE TABLE msr (
  msrno NUMERIC,
  msrname TEXT COLLATE NOCASE,
  PRIMARY KEY (msrno)
);
CREATE TABLE NMaster (
  Sno NUMERIC,
  FName TEXT COLLATE NOCASE,
  LName TEXT COLLATE NOCASE,
  Ndetail TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Operator (
  Sno NUMERIC,
  UserName TEXT COLLATE NOCASE,
  password TEXT COLLATE NOCASE,
  [Group] NUMERIC,
  Autocomplete BIT DEFAULT 0,
  RightsVerification BIT DEFAULT 0,
  Savepassword BIT DEFAULT 0,
  lastmodify BIT DEFAULT 0,
  viewrecords BIT DEFAULT 0,
  PRIMARY KEY (Sno)
);
CREATE TABLE OperatorGroupRight (
  Sno NUMERIC,
  Formname TEXT COLLATE NOCASE,
  MenuName TEXT COLLATE NOCASE,
  RightName TEXT COLLATE NOCASE,
  rights TEXT COLLATE NOCASE
);
CREATE TABLE OperatorRight (
  Sno NUMERIC,
  Formname TEXT COLLATE NOCASE,
  MenuName TEXT COLLATE NOCASE,
  RightName TEXT COLLATE NOCASE,
  rights TEXT COLLATE NOCASE
);
CREATE TABLE pack (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Packdetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC,
  repqty NUMERIC,
  convqty NUMERIC
);
CREATE TABLE Parameter (
  Godown BIT DEFAULT 0,
  godnegative BIT DEFAULT 0,
  negativebilling BIT DEFAULT 0,
  invoiceformatselection BIT DEFAULT 0,
  comboascdsc BIT DEFAULT 0,
  batchprintname TEXT COLLATE NOCASE,
  prodcasesname TEXT COLLATE NOCASE,
  produnitsizename TEXT COLLATE NOCASE,
  proddpackname TEXT COLLATE NOCASE
);
CREATE TABLE Parameter2 (
  FieldName1 TEXT COLLATE NOCASE,
  FieldValue1 NUMERIC,
  FiledValue2 TEXT COLLATE NOCASE,
  FIELDVALUE3 TEXT COLLATE NOCASE,
  FiledUsedName TEXT COLLATE NOCASE
);
CREATE TABLE Party (
  Pcode NUMERIC,
  Pname TEXT COLLATE NOCASE,
  accounttype NUMERIC,
  Address1 TEXT COLLATE NOCASE,
  Address2 TEXT COLLATE NOCASE,
  City TEXT COLLATE NOCASE,
  State TEXT COLLATE NOCASE,
  Pincode TEXT COLLATE NOCASE,
  Partydistrict NUMERIC,
  Phone1 TEXT COLLATE NOCASE,
  Phone2 TEXT COLLATE NOCASE,
  Phone3 TEXT COLLATE NOCASE,
  faxno TEXT COLLATE NOCASE,
  Email TEXT COLLATE NOCASE,
  Bstno TEXT COLLATE NOCASE,
  Cstno TEXT COLLATE NOCASE,
  dlno TEXT COLLATE NOCASE,
  prefby TEXT COLLATE NOCASE,
  contactperson TEXT COLLATE NOCASE,
  cdate DATETIME,
  credit NUMERIC,
  debit NUMERIC,
  status TEXT COLLATE NOCASE,
  PRIMARY KEY (Pcode)
);
CREATE TABLE PCopymaster (
  Pcopyno NUMERIC
);
CREATE TABLE precautionmaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProblemMaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE processing (
  Sno NUMERIC,
  processingname NUMERIC,
  Prodno NUMERIC,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  dateofprocessing DATETIME,
  Mfgdate DATETIME,
  Expdate DATETIME,
  BatchSizeLt NUMERIC,
  BatchSizeUnit NUMERIC,
  calculateon NUMERIC,
  convchargeperunit NUMERIC,
  convtotcost NUMERIC,
  mfgcost NUMERIC,
  othercost NUMERIC,
  prodloss NUMERIC,
  totaloutqty NUMERIC,
  WorkMan NUMERIC,
  planforprocessing TEXT COLLATE NOCASE,
  Remarks TEXT COLLATE NOCASE,
  wmjrlno TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE processingindetail (
  Sno NUMERIC,
  processingname NUMERIC,
  inpno1 NUMERIC,
  inpno1qty NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Rate NUMERIC
);
CREATE TABLE processingoutdetail (
  Sno NUMERIC,
  processingname NUMERIC,
  OutPno1 NUMERIC,
  outpno1qty NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Rate NUMERIC
);
CREATE TABLE ProdCompdetail (
  Pno NUMERIC,
  Compno NUMERIC
);
CREATE TABLE ProdGroupType (
  Gno NUMERIC,
  Groupname TEXT COLLATE NOCASE,
  [Type] TEXT COLLATE NOCASE
);
CREATE TABLE ProdLevel1 (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  leveldesc TEXT COLLATE NOCASE,
  imgpath TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdLevel2 (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  leveldesc TEXT COLLATE NOCASE,
  imgpath TEXT COLLATE NOCASE,
  Level1no NUMERIC,
  Gno NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdLevel3 (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  leveldesc TEXT COLLATE NOCASE,
  imgpath TEXT COLLATE NOCASE,
  Level2no NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdLevel4 (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  leveldesc TEXT COLLATE NOCASE,
  imgpath TEXT COLLATE NOCASE,
  Level3no NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdSelection (
  productstr TEXT,
  prodcount NUMERIC
);
CREATE TABLE ProdStockopening (
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  quantityfree NUMERIC
);
CREATE TABLE Product (
  Pno1 NUMERIC,
  Pno TEXT COLLATE NOCASE,
  Pname TEXT COLLATE NOCASE,
  Groupname TEXT COLLATE NOCASE,
  Gno NUMERIC,
  Unit NUMERIC,
  Level4no NUMERIC,
  Company NUMERIC,
  mfg TEXT COLLATE NOCASE,
  Pack1 NUMERIC,
  Pack2 NUMERIC,
  noofcase NUMERIC,
  Mrp NUMERIC,
  salerate NUMERIC,
  traderate NUMERIC,
  instrate NUMERIC,
  msrrate NUMERIC,
  PURCHASETAX NUMERIC,
  SALETAX NUMERIC,
  ImgProductPath TEXT COLLATE NOCASE,
  PRIMARY KEY (Pno1)
);
CREATE TABLE ProductDetail (
  Pno1 NUMERIC,
  genericname TEXT COLLATE NOCASE,
  mfglicno TEXT COLLATE NOCASE,
  shelflife TEXT COLLATE NOCASE,
  storecond TEXT COLLATE NOCASE,
  validupto DATETIME,
  dwarning TEXT COLLATE NOCASE,
  line1 TEXT COLLATE NOCASE,
  line2 TEXT COLLATE NOCASE,
  line3 TEXT COLLATE NOCASE,
  line4 TEXT COLLATE NOCASE,
  line5 TEXT COLLATE NOCASE,
  line6 TEXT COLLATE NOCASE,
  line7 TEXT COLLATE NOCASE,
  line8 TEXT COLLATE NOCASE,
  line9 TEXT COLLATE NOCASE,
  line10 TEXT COLLATE NOCASE,
  PRIMARY KEY (Pno1)
);
CREATE TABLE ProductServe (
  ITEMNO NUMERIC,
  ITEMNAME TEXT COLLATE NOCASE,
  Rate NUMERIC,
  PRODPACK TEXT COLLATE NOCASE,
  taxplan TEXT COLLATE NOCASE,
  gstprodcategory NUMERIC,
  itc NUMERIC,
  PRIMARY KEY (ITEMNO)
);
CREATE TABLE ProductTargetPer (
  Pno1 NUMERIC,
  [Percent] NUMERIC
);
CREATE TABLE Purchase (
  Sno TEXT COLLATE NOCASE,
  Pcode NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE Purchasedetail (
  Sno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Pname TEXT COLLATE NOCASE,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  qtybilled NUMERIC,
  qtyfree NUMERIC,
  qtyrepl NUMERIC,
  mfg TEXT COLLATE NOCASE,
  Mfgby TEXT COLLATE NOCASE,
  Mfgdate DATETIME,
  Expdate DATETIME
);
CREATE TABLE RegularCust (
  Sno NUMERIC,
  Sdate DATETIME,
  Pcode NUMERIC,
  Doctorno NUMERIC,
  Fromdate DATETIME,
  Todate DATETIME,
  noitem NUMERIC,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE RegularCustdetail (
  Sno NUMERIC,
  Pno1 NUMERIC,
  Quantity NUMERIC,
  fordays NUMERIC,
  discountper NUMERIC
);
CREATE TABLE [release] (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Releasedetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC
);
CREATE TABLE replacein (
  creditno TEXT COLLATE NOCASE,
  PRIMARY KEY (creditno)
);
CREATE TABLE Replaceindetail (
  creditno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  status TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  quantityfree NUMERIC
);
CREATE TABLE replaceout (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Replaceoutdetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC
);
CREATE TABLE sale (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE saledetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC,
  repqty NUMERIC
);
CREATE TABLE salesreturndetail (
  creditno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  status TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  quantityfree NUMERIC
);
CREATE TABLE Saletype (
  Sno NUMERIC,
  Saletype TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE sample (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Sampledetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC,
  repqty NUMERIC
);
CREATE TABLE ServiceTax (
  Sname TEXT COLLATE NOCASE,
  Taxper NUMERIC,
  taxtype NUMERIC
);
CREATE TABLE ShiftMaster (
  Sno NUMERIC,
  ShiftName TEXT COLLATE NOCASE,
  FromTime TEXT COLLATE NOCASE,
  ToTime TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE shortage (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Shortagedetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC
);
CREATE TABLE Stock (
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  Mrp NUMERIC,
  salerate NUMERIC,
  Purchaserate NUMERIC,
  netrate NUMERIC,
  traderate NUMERIC,
  instrate NUMERIC,
  Mfgdate DATETIME,
  Expdate DATETIME,
  entdate DATETIME
);
CREATE TABLE stockGodown (
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  Mrp NUMERIC,
  entdate DATETIME
);
CREATE TABLE StockTransfer (
  TransferNo NUMERIC,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  fromgno TEXT COLLATE NOCASE,
  togno TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  SalesManJrlNo TEXT COLLATE NOCASE
);
-- StockVariety: one quantity column per UnitName number ([1], [11] are named in the code).
CREATE TABLE stockvariety (
  Pno1 NUMERIC,
  [1] NUMERIC,
  [2] NUMERIC,
  [3] NUMERIC,
  [4] NUMERIC,
  [5] NUMERIC,
  [6] NUMERIC,
  [7] NUMERIC,
  [8] NUMERIC,
  [9] NUMERIC,
  [10] NUMERIC,
  [11] NUMERIC
);
CREATE TABLE surplus (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Surplusdetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC
);
CREATE TABLE Target (
  targetno NUMERIC,
  targetdate DATETIME,
  Targetmonth DATETIME,
  Districtno NUMERIC,
  msrno NUMERIC,
  SalesManNo NUMERIC,
  partytype NUMERIC,
  noofitem NUMERIC,
  Quantity NUMERIC,
  Amount NUMERIC,
  PRIMARY KEY (targetno)
);
CREATE TABLE targetdetail (
  targetno NUMERIC,
  Pno NUMERIC,
  Groupname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  Rate NUMERIC,
  Amount NUMERIC
);
CREATE TABLE taxplan (
  taxname TEXT COLLATE NOCASE,
  applicablefor NUMERIC,
  [Percent] NUMERIC,
  account NUMERIC,
  orderby NUMERIC,
  afterbefore NUMERIC,
  calculateon NUMERIC,
  lessperonamt NUMERIC,
  taxonrate NUMERIC,
  taxonfree NUMERIC,
  taxsur NUMERIC
);
-- TaxStructure: only named in the Update Link list; no column of it is read.
CREATE TABLE taxstructure (
  Sno NUMERIC
);
CREATE TABLE toutreturndetail (
  creditno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  status TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  quantityfree NUMERIC
);
CREATE TABLE transferin (
  Sno TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Transferindetail (
  Sno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  qtybilled NUMERIC,
  qtyfree NUMERIC,
  qtyrepl NUMERIC
);
CREATE TABLE transferout (
  Invno TEXT COLLATE NOCASE,
  PRIMARY KEY (Invno)
);
CREATE TABLE Transferoutdetail (
  Invno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  freequantity NUMERIC,
  repqty NUMERIC
);
CREATE TABLE Unit (
  unitno NUMERIC,
  UnitName TEXT COLLATE NOCASE,
  Subhead1 TEXT COLLATE NOCASE,
  Subhead2 TEXT COLLATE NOCASE,
  Subhead3 TEXT COLLATE NOCASE,
  Subhead4 TEXT COLLATE NOCASE,
  subhead5 TEXT COLLATE NOCASE,
  trade TEXT COLLATE NOCASE,
  PRIMARY KEY (unitno)
);
CREATE TABLE unitDetail (
  unitno NUMERIC,
  unitNameNo NUMERIC,
  unitPos NUMERIC,
  primaryUnit NUMERIC,
  factorValue NUMERIC,
  factor TEXT COLLATE NOCASE,
  batchFactor TEXT COLLATE NOCASE,
  packFactor TEXT COLLATE NOCASE
);
CREATE TABLE UnitName (
  Sno NUMERIC,
  UnitName TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE VehicleMaster (
  Sno NUMERIC,
  Vehiclename TEXT COLLATE NOCASE,
  vehicletype TEXT COLLATE NOCASE,
  ownername TEXT COLLATE NOCASE,
  Address TEXT COLLATE NOCASE,
  Pcode NUMERIC,
  chasisno TEXT COLLATE NOCASE,
  engineno TEXT COLLATE NOCASE,
  lorrycapacity NUMERIC,
  vdate DATETIME,
  accountstatus BIT DEFAULT 0,
  PRIMARY KEY (Sno)
);
CREATE TABLE VehiclePartyDetails (
  Sno NUMERIC,
  Pcode NUMERIC
);
CREATE TABLE voucher (
  Mno TEXT COLLATE NOCASE,
  MDATE DATETIME,
  fromwhere NUMERIC,
  MOP TEXT COLLATE NOCASE,
  mopbank TEXT COLLATE NOCASE,
  mopno TEXT COLLATE NOCASE,
  mopdate DATETIME,
  NARRATION TEXT COLLATE NOCASE,
  noofitem NUMERIC,
  numberd NUMERIC,
  voucherstate NUMERIC,
  cleardate DATETIME,
  PRIMARY KEY (Mno)
);
CREATE TABLE voucherdetail (
  Mno TEXT COLLATE NOCASE,
  MDATE DATETIME,
  Pcode NUMERIC,
  ACCTYPE TEXT COLLATE NOCASE,
  DRAMOUNT NUMERIC,
  CRAMOUNT NUMERIC
);
CREATE TABLE XXX (
  Sno TEXT COLLATE NOCASE,
  [No] TEXT COLLATE NOCASE,
  Name TEXT COLLATE NOCASE,
  CL TEXT COLLATE NOCASE,
  [Date] DATETIME,
  [Time] DATETIME,
  PRIMARY KEY (Sno)
);
INSERT INTO parameter (Godown, GodNegative, negativebilling, invoiceformatselection, comboascdsc, batchprintname, Prodcasesname, ProdUnitsizename, ProdDpackname) VALUES (0, 0, 0, 0, 0, '', '', '', '');
INSERT INTO Company (Sno, Name, YearFrom, Yearto) VALUES (1, '', '2026-04-01 00:00:00', '2027-03-31 00:00:00');
-- Bank copy (as_frmbankcopy, AS_ModBankCopy): header bank and party codes, party's bank, transport, L.R., type (0 Sale, 1 Tout).
ALTER TABLE bankcopy ADD COLUMN Bcode NUMERIC;
ALTER TABLE bankcopy ADD COLUMN Pcode NUMERIC;
ALTER TABLE bankcopy ADD COLUMN PartyBank TEXT COLLATE NOCASE;
ALTER TABLE bankcopy ADD COLUMN Transport TEXT COLLATE NOCASE;
ALTER TABLE bankcopy ADD COLUMN Lrno TEXT COLLATE NOCASE;
ALTER TABLE bankcopy ADD COLUMN Lrdate DATETIME;
ALTER TABLE bankcopy ADD COLUMN [Type] NUMERIC;
CREATE TABLE bankcopydetail (
  Sno NUMERIC,
  Slno NUMERIC,
  Invno TEXT COLLATE NOCASE,
  Invdate DATETIME,
  Pcode NUMERIC,
  Partyname TEXT COLLATE NOCASE,
  Lrno TEXT COLLATE NOCASE,
  Lrdate DATETIME,
  Gross NUMERIC,
  Cases NUMERIC,
  Items NUMERIC
);
-- Invoice header fields the bank copy reads from a sale (Sale) or a transfer out (Tout); items are counted in its detail.
ALTER TABLE sale ADD COLUMN Invdate DATETIME;
ALTER TABLE sale ADD COLUMN Pcode NUMERIC;
ALTER TABLE sale ADD COLUMN Lrno TEXT COLLATE NOCASE;
ALTER TABLE sale ADD COLUMN Lrdate DATETIME;
ALTER TABLE sale ADD COLUMN Gross NUMERIC;
ALTER TABLE sale ADD COLUMN Cases NUMERIC;
ALTER TABLE transferout ADD COLUMN Invdate DATETIME;
ALTER TABLE transferout ADD COLUMN Pcode NUMERIC;
ALTER TABLE transferout ADD COLUMN Lrno TEXT COLLATE NOCASE;
ALTER TABLE transferout ADD COLUMN Lrdate DATETIME;
ALTER TABLE transferout ADD COLUMN Gross NUMERIC;
ALTER TABLE transferout ADD COLUMN Cases NUMERIC;
-- Masters of which only the form name was known (SK_FrmCompDrugGroup, SK_FrmCompDosage, pmsFrmPlaceEntry, pmsFrmmoneyReceipt): a table named for each.
CREATE TABLE CompDrugGroup (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE CompDosage (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Place (
  Sno NUMERIC,
  Placename TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE MoneyReceipt (
  Sno NUMERIC,
  Sdate DATETIME,
  Receivedfrom TEXT COLLATE NOCASE,
  Amount NUMERIC,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
-- Purchase header dates and invoice, listed by the intimation slip (Sk_ModISlip).
ALTER TABLE Purchase ADD COLUMN Sdate DATETIME;
ALTER TABLE Purchase ADD COLUMN Invno TEXT COLLATE NOCASE;
ALTER TABLE Purchase ADD COLUMN Invdate DATETIME;
