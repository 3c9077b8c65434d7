-- Manufacturing database (pmsM1.Accdb); the 13 linked tables (stock, product, party ...) are in the main file.
CREATE TABLE BatchMfgrecord (
  Sno NUMERIC,
  ProtocolName TEXT COLLATE NOCASE,
  Stepno NUMERIC
);
CREATE TABLE BatchMfgrecorddetail (
  Sno NUMERIC,
  Slno NUMERIC,
  Procedure NUMERIC,
  Particulars TEXT COLLATE NOCASE,
  Qty NUMERIC
);
CREATE TABLE BatchReportDetail (
  BatchTableName TEXT COLLATE NOCASE,
  ReportName TEXT COLLATE NOCASE,
  tablename TEXT COLLATE NOCASE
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
  Unit NUMERIC
);
CREATE TABLE BMR (
  Sno NUMERIC,
  ProtocolName TEXT COLLATE NOCASE,
  noofsteps NUMERIC,
  Rqtype TEXT COLLATE NOCASE,
  Rqmaterial TEXT COLLATE NOCASE,
  ProdReportFile TEXT COLLATE NOCASE,
  StructureReportFile TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE BMRdetail (
  Sno NUMERIC,
  Stepno NUMERIC,
  [Type] TEXT COLLATE NOCASE,
  PrintPos TEXT COLLATE NOCASE
);
CREATE TABLE BMREq (
  Sno NUMERIC,
  ProtocolName TEXT COLLATE NOCASE,
  nitems NUMERIC,
  Remarks TEXT COLLATE NOCASE,
  Remarks1 TEXT COLLATE NOCASE,
  Remarks2 TEXT COLLATE NOCASE,
  Remarks3 TEXT COLLATE NOCASE,
  Remarks4 TEXT COLLATE NOCASE,
  Remarks5 TEXT COLLATE NOCASE,
  Remarks6 TEXT COLLATE NOCASE,
  Remarks7 TEXT COLLATE NOCASE,
  Remarks8 TEXT COLLATE NOCASE,
  Remarks9 TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE BMREqdetail (
  Sno NUMERIC,
  Slno NUMERIC,
  Equipment NUMERIC
);
CREATE TABLE BMRProcedure (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE BMRSteps (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE CapBatchComp (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapBatchReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapEqCleaning (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapFillingRecord (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapFingoodTransfer (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapInProcessChecklist (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapJobCard (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapLClear (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapLeakTest (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapPackingRecord (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapProcessingRecord (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapVisualInspection (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE CapWtVariation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE DailyConsuptiondmwater (
  Sno NUMERIC,
  dateofuse DATETIME,
  total NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE DailyConsuptiondmwaterdetail (
  Sno NUMERIC,
  Washingfor NUMERIC,
  Quantity NUMERIC
);
CREATE TABLE Dailymfgdmwater (
  Sno NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  dateofmfg DATETIME,
  quantityproduced NUMERIC,
  testreportno TEXT COLLATE NOCASE,
  testreportdate DATETIME,
  PRIMARY KEY (Sno)
);
CREATE TABLE Department (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE DmWaterAnalysis (
  Sno NUMERIC,
  dmmfgsno NUMERIC,
  dateofreceipt DATETIME,
  Batchno TEXT COLLATE NOCASE,
  analyticalreportno TEXT COLLATE NOCASE,
  dateofreport DATETIME,
  totalarabicSpc TEXT COLLATE NOCASE,
  totalarabicres TEXT COLLATE NOCASE,
  microbialspc TEXT COLLATE NOCASE,
  microbialres TEXT COLLATE NOCASE,
  e_ml TEXT COLLATE NOCASE,
  salmonella TEXT COLLATE NOCASE,
  P_ml TEXT COLLATE NOCASE,
  S_ml TEXT COLLATE NOCASE,
  porder NUMERIC,
  protocolvalue NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE DmWaterAnalysisdetail (
  Sno NUMERIC,
  Protocol NUMERIC,
  porder NUMERIC
);
CREATE TABLE Eqissue (
  Sno NUMERIC,
  Sdate DATETIME,
  Department NUMERIC,
  noofitems NUMERIC,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Eqmaster (
  Sno NUMERIC,
  Name TEXT COLLATE NOCASE,
  Description TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE FinProdAnalysis (
  Sno NUMERIC,
  Sdate DATETIME,
  Testname TEXT COLLATE NOCASE,
  Refno TEXT COLLATE NOCASE,
  ARno TEXT COLLATE NOCASE,
  Ardate DATETIME,
  Result TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE FinProdAnalysisdetail (
  Sno NUMERIC,
  ItemPos NUMERIC,
  Analysis NUMERIC,
  Result TEXT COLLATE NOCASE
);
CREATE TABLE FinProdCompositiondetail (
  Sno NUMERIC,
  Compno NUMERIC,
  claim TEXT COLLATE NOCASE,
  found TEXT COLLATE NOCASE,
  ref TEXT COLLATE NOCASE
);
CREATE TABLE freqmaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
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
CREATE TABLE GranBatchComp (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE GranFingoodTransfer (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE GranJobCard (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE ISlip (
  Sno TEXT COLLATE NOCASE,
  Sdate DATETIME,
  [Type] NUMERIC,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  SampleQty NUMERIC,
  processingname NUMERIC,
  psno TEXT COLLATE NOCASE,
  ARno TEXT COLLATE NOCASE,
  Testrequired TEXT COLLATE NOCASE,
  Tested BIT DEFAULT 0,
  Rorder BIT DEFAULT 0,
  Rorderno TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE ISliptype (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  [Type] TEXT COLLATE NOCASE,
  Startno NUMERIC,
  Prefix TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE LqBatchComp (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE LqBotWashing (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE LqFillingPacking (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE LqFillPack (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE LqFillVolSeal (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE LqPackingReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE MfgStock (
  Sno NUMERIC,
  Sdate DATETIME,
  noofitem NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE MfgStockdetail (
  Sno NUMERIC,
  Pno1 NUMERIC,
  [Type] TEXT COLLATE NOCASE,
  [Date] DATETIME,
  Protocol TEXT COLLATE NOCASE,
  ProtocolSno NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Expdate DATETIME,
  Qty NUMERIC,
  Rate NUMERIC,
  Amount NUMERIC,
  convqty NUMERIC
);
CREATE TABLE OilBatchComp (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OilFingoodTransfer (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OilJobCard (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintBatchCoding (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintBatchReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintEqCleaning (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintFingoodTransfer (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintInProcessChecklist (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintJobCard (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintLineClearance (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintMachineUtilisation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintPackProcess (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintProcessingRecord (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintRejReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE OintWtVariation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PackProdAnalysis (
  Sno NUMERIC,
  Sdate DATETIME,
  Testname TEXT COLLATE NOCASE,
  Refno TEXT COLLATE NOCASE,
  ARno TEXT COLLATE NOCASE,
  Ardate DATETIME,
  Result TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE PackProdAnalysisdetail (
  Sno NUMERIC,
  ItemPos NUMERIC,
  Analysis NUMERIC,
  Result TEXT COLLATE NOCASE
);
CREATE TABLE PrintForms (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  Formname TEXT COLLATE NOCASE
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
CREATE TABLE processingoutdetail (
  Sno NUMERIC,
  processingname NUMERIC,
  OutPno1 NUMERIC,
  outpno1qty NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Godownname TEXT COLLATE NOCASE,
  Rate NUMERIC
);
CREATE TABLE ProdAnalysisItemDetail (
  Pno1 NUMERIC,
  [Type] TEXT COLLATE NOCASE
);
CREATE TABLE ProdAnalysismaster (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  ForRaw BIT DEFAULT 0,
  ForPack BIT DEFAULT 0,
  ForFineshed BIT DEFAULT 0,
  ForDMWater BIT DEFAULT 0,
  forother NUMERIC,
  ActivePack BIT DEFAULT 0,
  ActiveWater BIT DEFAULT 0,
  PackPos NUMERIC,
  WaterPos NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdBMR (
  Sno NUMERIC,
  Sdate DATETIME,
  Prodno NUMERIC,
  Pno1 NUMERIC,
  Supervisor TEXT COLLATE NOCASE,
  Workmanager TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdBMREqdetail (
  Sno NUMERIC,
  Slno NUMERIC,
  Equipment NUMERIC,
  Operator TEXT COLLATE NOCASE,
  Pharmacist TEXT COLLATE NOCASE,
  Remarks1 TEXT COLLATE NOCASE,
  Remarks2 TEXT COLLATE NOCASE
);
CREATE TABLE ProdBMRMfgdetail (
  Sno NUMERIC,
  Slno NUMERIC,
  ItemPos NUMERIC,
  Stepno NUMERIC,
  Procedure NUMERIC,
  Particulars TEXT COLLATE NOCASE,
  Qty TEXT COLLATE NOCASE,
  Processedby TEXT COLLATE NOCASE,
  Checkedby TEXT COLLATE NOCASE,
  Remarks1 TEXT COLLATE NOCASE,
  Remarks2 TEXT COLLATE NOCASE
);
CREATE TABLE ProdBMRReqdetail (
  Sno NUMERIC,
  Slno NUMERIC,
  Pno1 NUMERIC,
  Qty NUMERIC,
  GrossWt NUMERIC,
  TareWt NUMERIC,
  NetWt NUMERIC,
  Qcno TEXT COLLATE NOCASE,
  Whdby TEXT COLLATE NOCASE,
  Chdby TEXT COLLATE NOCASE
);
CREATE TABLE ProdCharge (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE ProdGroupType (
  Gno NUMERIC,
  Groupname TEXT COLLATE NOCASE,
  [Type] TEXT COLLATE NOCASE
);
CREATE TABLE ProdSection (
  prodsno NUMERIC,
  prodsname TEXT COLLATE NOCASE,
  PRIMARY KEY (prodsno)
);
CREATE TABLE ProdStart (
  Sno NUMERIC,
  Sdate DATETIME,
  Pname TEXT COLLATE NOCASE,
  ProtocolName TEXT COLLATE NOCASE,
  Batchno TEXT COLLATE NOCASE,
  BatchSize NUMERIC,
  BMRNo TEXT COLLATE NOCASE,
  Mfgdate DATETIME,
  Expdate DATETIME,
  CommDate DATETIME,
  CompleteDate DATETIME,
  PRIMARY KEY (Sno)
);
CREATE TABLE prplanning (
  Sno NUMERIC,
  Sdate DATETIME,
  pdate DATETIME,
  ProtocolName TEXT COLLATE NOCASE,
  BatchSize NUMERIC,
  completed BIT DEFAULT 0,
  PRIMARY KEY (Sno)
);
CREATE TABLE PwdBatchCoding (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdBatchReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdEqCleaning (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdFingoodTransfer (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdInProcessChecklist (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdJobCard (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdLineClearance (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdMachineUtilisation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdPackProcess (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdProcessingRecord (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdRejReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE PwdWtVariation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE Rorder (
  Sno TEXT COLLATE NOCASE,
  Sdate DATETIME,
  [Type] NUMERIC,
  Refno TEXT COLLATE NOCASE,
  ISlip TEXT COLLATE NOCASE,
  RStandard TEXT COLLATE NOCASE,
  ReleaseQty NUMERIC,
  PRIMARY KEY (Sno)
);
CREATE TABLE Rordertype (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE RqReturn (
  Sno TEXT COLLATE NOCASE,
  Sdate DATETIME,
  Stype NUMERIC,
  Prodno NUMERIC,
  nitems NUMERIC,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE RqReturndetail (
  Sno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  qtyused NUMERIC,
  qtyreceived NUMERIC,
  qtyrej NUMERIC,
  Remarks TEXT COLLATE NOCASE
);
CREATE TABLE RqReturntype (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  [Type] TEXT COLLATE NOCASE,
  Startno NUMERIC,
  Prefix TEXT COLLATE NOCASE,
  reportfilename TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Rqtable (
  Sno TEXT COLLATE NOCASE,
  Sdate DATETIME,
  Stype NUMERIC,
  Prodno NUMERIC,
  nitems NUMERIC,
  Remarks TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE Rqtabledetail (
  Sno TEXT COLLATE NOCASE,
  Pno1 NUMERIC,
  Batchno TEXT COLLATE NOCASE,
  ARno TEXT COLLATE NOCASE,
  Quantity NUMERIC,
  Overage NUMERIC,
  Packing TEXT COLLATE NOCASE,
  GrossWght NUMERIC,
  TareWght NUMERIC,
  NetWght NUMERIC
);
CREATE TABLE Rqtabletype (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  [Type] TEXT COLLATE NOCASE,
  Startno NUMERIC,
  Prefix TEXT COLLATE NOCASE,
  reportfilename TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE SampleStage (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE
);
CREATE TABLE TabBatchComp (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabBatchReconcilation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabCoatingPolishing (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabCompression (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabEqCleaning (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabFingoodTransfer (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabFriability (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabJobCard (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabLclear (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabLeakTest (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabLineClearance (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabPackingRecord (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabVisualInspection (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE TabWtVariation (
  Sno NUMERIC,
  Prodno NUMERIC
);
CREATE TABLE Washing (
  Sno NUMERIC,
  Washingname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE WaterProdAnalysis (
  Sno NUMERIC,
  Sdate DATETIME,
  Testname TEXT COLLATE NOCASE,
  Refno TEXT COLLATE NOCASE,
  ARno TEXT COLLATE NOCASE,
  Ardate DATETIME,
  Result TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE WaterProdAnalysisdetail (
  Sno NUMERIC,
  ItemPos NUMERIC,
  Analysis NUMERIC,
  Result TEXT COLLATE NOCASE
);
CREATE TABLE WaterProdCompositiondetail (
  Sno NUMERIC,
  Compno NUMERIC,
  claim TEXT COLLATE NOCASE,
  found TEXT COLLATE NOCASE,
  ref TEXT COLLATE NOCASE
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
ALTER TABLE Rordertype ADD COLUMN [Type] TEXT COLLATE NOCASE;
ALTER TABLE Rordertype ADD COLUMN Startno NUMERIC;
ALTER TABLE Rordertype ADD COLUMN Prefix TEXT COLLATE NOCASE;
ALTER TABLE Rordertype ADD COLUMN Reportfilename TEXT COLLATE NOCASE;
CREATE TABLE Eqissuedetail (
  Sno NUMERIC,
  Slno NUMERIC,
  Equipment NUMERIC,
  Qty NUMERIC
);
ALTER TABLE ISliptype ADD COLUMN Reportfilename TEXT COLLATE NOCASE;
-- Masters of which only the form name was known (kfrmpatient, Sk_FrmRawProdAnalysis): a table named for each, the analysis pair shaped as PackProdAnalysis.
CREATE TABLE Patient (
  Sno NUMERIC,
  Sname TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE RawProdAnalysis (
  Sno NUMERIC,
  Sdate DATETIME,
  Refno TEXT COLLATE NOCASE,
  ARno TEXT COLLATE NOCASE,
  Ardate DATETIME,
  Result TEXT COLLATE NOCASE,
  PRIMARY KEY (Sno)
);
CREATE TABLE RawProdAnalysisdetail (
  Sno NUMERIC,
  ItemPos NUMERIC,
  Analysis NUMERIC,
  Result TEXT COLLATE NOCASE
);
-- D.M. water analysis lines (kfrmwateranalysis, kmdlwateranalysis): the value of each analysis.
ALTER TABLE DmWaterAnalysisdetail ADD COLUMN protocolvalue TEXT COLLATE NOCASE;
-- Intimation slip (Sk_ModISlip): sample stage, production run, and the result analysis frame.
ALTER TABLE ISlip ADD COLUMN Stage NUMERIC;
ALTER TABLE ISlip ADD COLUMN Prodno NUMERIC;
ALTER TABLE ISlip ADD COLUMN Ardate DATETIME;
ALTER TABLE ISlip ADD COLUMN Analyzedby TEXT COLLATE NOCASE;
ALTER TABLE ISlip ADD COLUMN Result TEXT COLLATE NOCASE;
