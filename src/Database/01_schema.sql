-- HotelGXIF: tables of the TDepartPos point-of-sale program, for MariaDB.
-- Loaded into the HotelGXIF database by stubs/SqlServer/start-db.sh (files in name order).
-- Flags are plain INT (0/1), money DECIMAL(18,2), quantities DECIMAL(18,3) (weighed items),
-- percentages DECIMAL(9,2) (100 = full price), times DATETIME.
-- Texts default to '' and numbers to 0, since the program reads many columns without a NULL check.

-- ---------------------------------------------------------------------------------------------
-- Chain, users, rights, settings
-- ---------------------------------------------------------------------------------------------

CREATE TABLE Chain_Infor (
  Chain_No      VARCHAR(20)  NOT NULL,
  Chain_Name    VARCHAR(100) NOT NULL DEFAULT '',
  Chain_Address VARCHAR(200) NOT NULL DEFAULT '',
  Chain_Tel     VARCHAR(50)  NOT NULL DEFAULT '',
  Chain_Fax     VARCHAR(50)  NOT NULL DEFAULT '',
  Chain_Type    VARCHAR(20)  NOT NULL DEFAULT '',
  Chain_Web     VARCHAR(100) NOT NULL DEFAULT '',
  CityName      VARCHAR(50)  NOT NULL DEFAULT '',
  Area_Name     VARCHAR(50)  NOT NULL DEFAULT '',
  Web_Enabled   INT          NOT NULL DEFAULT 0,
  NoShowUser    INT          NOT NULL DEFAULT 0,
  NewTime       DATETIME     NULL,
  TempFixLock   VARCHAR(100) NULL,
  PRIMARY KEY (Chain_No)
);

CREATE TABLE User_Group (
  Group_No          VARCHAR(20) NOT NULL,
  Group_Name        VARCHAR(50) NOT NULL DEFAULT '',
  Chain_No          VARCHAR(20) NOT NULL DEFAULT '',   -- '<所有>' means every chain
  ReportFindLongDay INT         NOT NULL DEFAULT 0,    -- 1: reports may cover any range
  ReportFindDays    INT         NOT NULL DEFAULT 0,    -- otherwise the number of days back
  PRIMARY KEY (Group_No)
);

CREATE TABLE User_QuanXian (
  Use_No   VARCHAR(20)  NOT NULL,
  Use_Name VARCHAR(50)  NOT NULL DEFAULT '',
  Group_No VARCHAR(20)  NOT NULL DEFAULT '',
  Use_Pswd VARCHAR(100) NOT NULL DEFAULT '',           -- CipherString(password) of mdlPublic
  PRIMARY KEY (Use_No)
);

-- Extra chains a user group may switch to.
CREATE TABLE User_Group_Chain (
  Group_No VARCHAR(20) NOT NULL,
  Chain_No VARCHAR(20) NOT NULL,
  PRIMARY KEY (Group_No, Chain_No)
);

-- Rights of a user group: one row per men_barNNNN code, Use_Flag > 0 means allowed.
-- The login loads main_user from it.
CREATE TABLE User_Group_Limit (
  Group_No   VARCHAR(20) NOT NULL,
  Modul_Name VARCHAR(50) NOT NULL,
  Use_Flag   INT         NOT NULL DEFAULT 0,
  PRIMARY KEY (Group_No, Modul_Name)
);

CREATE TABLE Used_Record (
  ListNo        INT          NOT NULL AUTO_INCREMENT,
  User_Name     VARCHAR(50)  NOT NULL DEFAULT '',
  Start_Time    DATETIME     NULL,
  End_Time      DATETIME     NULL,
  WorkStateIp   VARCHAR(50)  NOT NULL DEFAULT '',
  WorkStateName VARCHAR(100) NOT NULL DEFAULT '',
  Remarks       VARCHAR(500) NOT NULL DEFAULT '',
  Chain_No      VARCHAR(20)  NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo)
);

CREATE TABLE TR_Config (
  ListNo     INT          NOT NULL AUTO_INCREMENT,
  Chain_No   VARCHAR(20)  NOT NULL DEFAULT '',
  Item_Name  VARCHAR(100) NOT NULL DEFAULT '',
  Item_Value VARCHAR(500) NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TR_Config (Chain_No, Item_Name)
);

CREATE TABLE TR_Basic_Item (
  ListNo    INT          NOT NULL AUTO_INCREMENT,
  Item_Type VARCHAR(50)  NOT NULL DEFAULT '',
  Item_Name VARCHAR(100) NOT NULL DEFAULT '',
  Item_Text VARCHAR(200) NOT NULL DEFAULT '',
  Chain_No  VARCHAR(20)  NOT NULL DEFAULT '',           -- '' applies to every chain
  OrderNo   INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TR_Basic_Item (Item_Type, Item_Name, Chain_No)
);

CREATE TABLE VIP_Config (
  ListNo                INT          NOT NULL,
  AutoUpdateWebUrl      VARCHAR(200) NOT NULL DEFAULT '',
  DepartAppVerNo        INT          NOT NULL DEFAULT 0,
  Card_Type             INT          NOT NULL DEFAULT 0,
  AutoUpdateAppID       INT          NOT NULL DEFAULT 0,
  SMS_UseFlg            INT          NOT NULL DEFAULT 0,
  CanRemotePayVIP       INT          NOT NULL DEFAULT 0,
  NewVIPStateNoOk       INT          NOT NULL DEFAULT 0,
  AutoCreateVipNo       INT          NOT NULL DEFAULT 0,
  CanTelMoreVip         INT          NOT NULL DEFAULT 0,
  NewVIPAutoSendPswdSMS INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo)
);

-- ---------------------------------------------------------------------------------------------
-- Department setup
-- ---------------------------------------------------------------------------------------------

CREATE TABLE TCP_Depart_Inform (
  ListNo                INT          NOT NULL AUTO_INCREMENT,
  Chain_No              VARCHAR(20)  NOT NULL DEFAULT '',
  DepartName            VARCHAR(50)  NOT NULL DEFAULT '',
  DepartFlag            VARCHAR(1)   NOT NULL DEFAULT '',
  DepartTelNo           VARCHAR(50)  NOT NULL DEFAULT '',
  DepartAddress         VARCHAR(200) NOT NULL DEFAULT '',
  RoundType             INT          NOT NULL DEFAULT 0,  -- 0 none, 1 round, 2 drop fraction, 3 round up
  Remarks               VARCHAR(500) NOT NULL DEFAULT '',
  ReckAutoCalcCash      INT          NOT NULL DEFAULT 0,
  DefOrderState         INT          NOT NULL DEFAULT 0,  -- 0 normal, 1 hold (缓菜)
  StockBillOutAutoCheck INT          NOT NULL DEFAULT 0,
  PrintFlag             INT          NOT NULL DEFAULT 0,
  OrderSavePrint        INT          NOT NULL DEFAULT 0,
  wxmall                INT          NOT NULL DEFAULT 0,
  wxautoprint           INT          NOT NULL DEFAULT 0,
  PriceVipType1         VARCHAR(50)  NOT NULL DEFAULT '',
  PriceVipType2         VARCHAR(50)  NOT NULL DEFAULT '',
  PriceVipType3         VARCHAR(50)  NOT NULL DEFAULT '',
  PriceVipType4         VARCHAR(50)  NOT NULL DEFAULT '',
  wxonlytablebar        INT          NOT NULL DEFAULT 0,
  wxintegprice          INT          NOT NULL DEFAULT 0,
  wxbillshowtelno       INT          NOT NULL DEFAULT 0,
  wxCanPayFor           INT          NOT NULL DEFAULT 0,
  NumFSNoPrint          INT          NOT NULL DEFAULT 0,
  CancelDelFlag         INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Depart_Inform (Chain_No, DepartName)
);

CREATE TABLE TCP_Depart_User (
  ListNo    INT         NOT NULL AUTO_INCREMENT,
  DListNo   INT         NOT NULL DEFAULT 0,
  UserNo    VARCHAR(20) NOT NULL DEFAULT '',
  TradeTime DATETIME    NULL,
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Depart_User (DListNo, UserNo)
);

CREATE TABLE TCP_Runs (
  ListNo   INT         NOT NULL AUTO_INCREMENT,
  DListNo  INT         NOT NULL DEFAULT 0,
  RunName  VARCHAR(50) NOT NULL DEFAULT '',
  RunStart DATETIME    NULL,                             -- time of day on 1900-01-01
  RunEnd   DATETIME    NULL,
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Runs (DListNo, RunName)
);

CREATE TABLE TCP_Waiter_List (
  ListNo     INT         NOT NULL AUTO_INCREMENT,
  DListNo    INT         NOT NULL DEFAULT 0,
  UserNo     VARCHAR(20) NOT NULL DEFAULT '',
  UserName   VARCHAR(50) NOT NULL DEFAULT '',
  CanDelFlag INT         NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Waiter_List (DListNo)
);

CREATE TABLE TCP_Table_State (
  ListNo      INT          NOT NULL AUTO_INCREMENT,
  State_Name  VARCHAR(20)  NOT NULL DEFAULT '',
  State_Color VARCHAR(20)  NOT NULL DEFAULT '',          -- Color.ToArgb as decimal text
  Remarks     VARCHAR(200) NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Table_State (State_Name)
);

CREATE TABLE TCP_Table_Type (
  ListNo    INT          NOT NULL AUTO_INCREMENT,
  DListNo   INT          NOT NULL DEFAULT 0,
  TypeName  VARCHAR(50)  NOT NULL DEFAULT '',
  Remarks   VARCHAR(200) NOT NULL DEFAULT '',
  PListNo   INT          NOT NULL DEFAULT 0,             -- default set meal (TCP_Package.ListNo)
  PItemName VARCHAR(100) NOT NULL DEFAULT '',
  FastFlag  INT          NOT NULL DEFAULT 0,             -- retail (fast) mode
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Table_Type (DListNo, TypeName)
);

CREATE TABLE TCP_Table_Inform (
  ListNo     INT          NOT NULL AUTO_INCREMENT,
  TypeListNo INT          NOT NULL DEFAULT 0,
  TableNo    VARCHAR(20)  NOT NULL DEFAULT '',
  TableName  VARCHAR(50)  NOT NULL DEFAULT '',
  TableState INT          NOT NULL DEFAULT 0,           -- 0 free, 1 in use, 2 repair, 3 booked, 4 dirty
  Remarks    VARCHAR(200) NOT NULL DEFAULT '',
  ManCount   INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Table_Inform (TypeListNo, TableNo)
);

-- ---------------------------------------------------------------------------------------------
-- Menu, set meals, discount schemes, production points
-- ---------------------------------------------------------------------------------------------

CREATE TABLE TCP_Item_Type (
  ListNo    INT          NOT NULL AUTO_INCREMENT,
  DListNo   INT          NOT NULL DEFAULT 0,
  TypeNo    VARCHAR(20)  NOT NULL DEFAULT '',
  TypeName  VARCHAR(50)  NOT NULL DEFAULT '',
  Remarks   VARCHAR(200) NOT NULL DEFAULT '',
  wxmall    INT          NOT NULL DEFAULT 0,
  StockOnly INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Item_Type (DListNo)
);

CREATE TABLE TCP_Item_List (
  ListNo         INT           NOT NULL AUTO_INCREMENT,
  TypeListNo     INT           NOT NULL DEFAULT 0,
  ItemNo         VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName       VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell      VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite      VARCHAR(20)   NOT NULL DEFAULT '',
  ItemPrice      DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemCost       DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemSpec       VARCHAR(100)  NOT NULL DEFAULT '',
  BarCode        VARCHAR(50)   NOT NULL DEFAULT '',
  Remarks        VARCHAR(500)  NOT NULL DEFAULT '',
  DisEnabled     INT           NOT NULL DEFAULT 0,      -- 1 means disabled
  RateFlag       INT           NOT NULL DEFAULT 0,      -- discount allowed
  TimeFlag       INT           NOT NULL DEFAULT 0,      -- charged by time
  StockFlag      INT           NOT NULL DEFAULT 0,
  IntegFlag      INT           NOT NULL DEFAULT 0,      -- earns points
  PriceFlag      INT           NOT NULL DEFAULT 0,      -- price may change at sale
  StockPrice     DECIMAL(18,2) NOT NULL DEFAULT 0,
  TimeP1         INT           NOT NULL DEFAULT 0,      -- free minutes (frmItemListEdit)
  TimeP2         INT           NOT NULL DEFAULT 0,      -- minimum minutes
  TimeP3         INT           NOT NULL DEFAULT 0,      -- minutes per extra unit
  TimeP4         DECIMAL(18,2) NOT NULL DEFAULT 0,      -- charge per extra unit
  OrderFlag      INT           NOT NULL DEFAULT 0,      -- 1 menu item, 0 stock item
  SellClearFlag  INT           NOT NULL DEFAULT 0,
  SellClearCount DECIMAL(18,3) NOT NULL DEFAULT 0,
  SellClearTime  DATETIME      NULL,
  ItemLift       INT           NOT NULL DEFAULT 0,      -- must be weighed
  ReturnVal      DECIMAL(18,2) NOT NULL DEFAULT 0,      -- commission per unit
  ShowMsgFlag    INT           NOT NULL DEFAULT 0,
  wxmall         INT           NOT NULL DEFAULT 0,
  RecommendFlag  INT           NOT NULL DEFAULT 0,
  ItemPriceV1    DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemPriceV2    DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemPriceV3    DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemPriceV4    DECIMAL(18,2) NOT NULL DEFAULT 0,
  wximage        VARCHAR(255)  NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Item_List_Type (TypeListNo),
  KEY ix_TCP_Item_List_No (ItemNo)
);

-- Cost card: stock items (SItemListNo) used by one menu item (MListNo).
CREATE TABLE TCP_Item_Stock_Item (
  ListNo      INT           NOT NULL AUTO_INCREMENT,
  MListNo     INT           NOT NULL DEFAULT 0,
  SItemListNo INT           NOT NULL DEFAULT 0,
  ItemCount   DECIMAL(18,3) NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Item_Stock_Item (MListNo)
);

CREATE TABLE TCP_Package (
  ListNo    INT           NOT NULL AUTO_INCREMENT,
  DListNo   INT           NOT NULL DEFAULT 0,
  ItemNo    VARCHAR(10)   NOT NULL DEFAULT '',
  ItemName  VARCHAR(100)  NOT NULL DEFAULT '',
  ItemCount DECIMAL(18,3) NOT NULL DEFAULT 0,
  ItemValue DECIMAL(18,2) NOT NULL DEFAULT 0,
  SelFlag   INT           NOT NULL DEFAULT 0,           -- has optional lines
  SelCount  INT           NOT NULL DEFAULT 0,           -- optional lines to choose
  Remarks   VARCHAR(500)  NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo)
);

CREATE TABLE TCP_Package_List (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  PListNo    INT           NOT NULL DEFAULT 0,
  TypeListNo INT           NOT NULL DEFAULT 0,
  ItemNo     VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName   VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell  VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite  VARCHAR(20)   NOT NULL DEFAULT '',
  ItemPrice  DECIMAL(18,2) NOT NULL DEFAULT 0,
  TypeName   VARCHAR(50)   NOT NULL DEFAULT '',
  RateFlag   INT           NOT NULL DEFAULT 0,
  IntegFlag  INT           NOT NULL DEFAULT 0,
  SelFlag    INT           NOT NULL DEFAULT 0,          -- optional line
  IsMainItem INT           NOT NULL DEFAULT 0,
  Remarks    VARCHAR(500)  NOT NULL DEFAULT '',
  ItemCount  DECIMAL(18,3) NOT NULL DEFAULT 0,
  TempFlag   INT           NOT NULL DEFAULT 0,          -- 1: optional line not chosen this time
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Package_List (PListNo)
);

CREATE TABLE TCP_Rate_Type (
  ListNo       INT          NOT NULL AUTO_INCREMENT,
  DListNo      INT          NOT NULL DEFAULT 0,
  RateTypeName VARCHAR(50)  NOT NULL DEFAULT '',
  RateUFlag    INT          NOT NULL DEFAULT 0,         -- enabled
  Remarks      VARCHAR(200) NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo)
);

CREATE TABLE TCP_Rate_List (
  ListNo     INT          NOT NULL AUTO_INCREMENT,
  TListNo    INT          NOT NULL DEFAULT 0,
  TypeListNo INT          NOT NULL DEFAULT 0,
  Rate_Val   DECIMAL(9,2) NOT NULL DEFAULT 100,
  Rate_Flag  INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Rate_List (TListNo)
);

CREATE TABLE TCP_Product_List (
  ListNo      INT          NOT NULL AUTO_INCREMENT,
  DListNo     INT          NOT NULL DEFAULT 0,
  ProductName VARCHAR(50)  NOT NULL DEFAULT '',
  PrinterName VARCHAR(100) NOT NULL DEFAULT '',
  AllPrint    INT          NOT NULL DEFAULT 0,          -- 1 whole bill, 0 split by line
  Remarks     VARCHAR(200) NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Product_List (DListNo, ProductName)
);

CREATE TABLE TCP_Product_Type (
  ListNo     INT NOT NULL AUTO_INCREMENT,
  PListNo    INT NOT NULL DEFAULT 0,
  TypeListNo INT NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Product_Type (PListNo, TypeListNo)
);

-- ---------------------------------------------------------------------------------------------
-- Bills, payments, print queues, hand-over
-- ---------------------------------------------------------------------------------------------

CREATE TABLE TCP_Bill_Inform (
  Bill_No     VARCHAR(30)   NOT NULL,
  DListNo     INT           NOT NULL DEFAULT 0,
  Chain_No    VARCHAR(20)   NOT NULL DEFAULT '',
  TableNo     VARCHAR(20)   NOT NULL DEFAULT '',
  TableName   VARCHAR(50)   NOT NULL DEFAULT '',
  TradeTime   DATETIME      NULL,
  TradeMan    VARCHAR(50)   NOT NULL DEFAULT '',
  RunName     VARCHAR(50)   NOT NULL DEFAULT '',
  ManCount    INT           NOT NULL DEFAULT 0,
  CustomName  VARCHAR(100)  NOT NULL DEFAULT '',
  CustomNo    VARCHAR(30)   NOT NULL DEFAULT '',
  Sub_No      VARCHAR(30)   NOT NULL DEFAULT '',
  Remarks     VARCHAR(500)  NOT NULL DEFAULT '',
  FastModle   INT           NOT NULL DEFAULT 0,
  BillState   INT           NOT NULL DEFAULT 0,         -- 0 booking, 1 open, 2 settled, 3 cancelled, 9 suspended
  RateVal     DECIMAL(9,2)  NOT NULL DEFAULT 100,
  ServerMan   VARCHAR(50)   NOT NULL DEFAULT '',
  SalerMan    VARCHAR(50)   NOT NULL DEFAULT '',
  ItemCount   DECIMAL(18,3) NOT NULL DEFAULT 0,
  ItemValue   DECIMAL(18,2) NOT NULL DEFAULT 0,
  ShouldValue DECIMAL(18,2) NOT NULL DEFAULT 0,
  AllBillRate DECIMAL(18,2) NOT NULL DEFAULT 0,
  FactValue   DECIMAL(18,2) NOT NULL DEFAULT 0,
  ReckonTime  DATETIME      NULL,
  ReckonMan   VARCHAR(50)   NOT NULL DEFAULT '',
  PrintTemp   VARCHAR(200)  NOT NULL DEFAULT '',
  InvoiceVal  DECIMAL(18,2) NOT NULL DEFAULT 0,
  CheckFlag   INT           NOT NULL DEFAULT 0,
  PUListNo    INT           NULL DEFAULT 0,             -- hand-over; 0 or NULL: not handed over
  WillComTime DATETIME      NULL,
  -- group keys of frmReportFlow, generated from the settle time (its range is on ReckonTime);
  -- never written
  BillHour    INT AS (HOUR(ReckonTime)) VIRTUAL,
  BillWeek    INT AS (DAYOFWEEK(ReckonTime)) VIRTUAL,  -- 1 Sunday .. 7 Saturday
  BillDay     INT AS (DAYOFMONTH(ReckonTime)) VIRTUAL,
  BillMonth   INT AS (MONTH(ReckonTime)) VIRTUAL,
  PRIMARY KEY (Bill_No),
  KEY ix_TCP_Bill_Inform_Table (DListNo, BillState, TableNo),
  KEY ix_TCP_Bill_Inform_Reckon (ReckonTime)
);

CREATE TABLE TCP_Bill_Item (
  ListNo        INT           NOT NULL AUTO_INCREMENT,
  Bill_No       VARCHAR(30)   NOT NULL DEFAULT '',
  TradeTime     DATETIME      NULL,
  TradeMan      VARCHAR(50)   NOT NULL DEFAULT '',
  ItemNo        VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName      VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell     VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite     VARCHAR(20)   NOT NULL DEFAULT '',
  ItemType      VARCHAR(50)   NOT NULL DEFAULT '',      -- type name
  TypeListNo    INT           NOT NULL DEFAULT 0,
  ItemCount     DECIMAL(18,3) NOT NULL DEFAULT 0,
  ItemPrice     DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemRate      DECIMAL(9,2)  NOT NULL DEFAULT 100,
  ItemValue     DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemCost      DECIMAL(18,2) NOT NULL DEFAULT 0,
  FreePrice     DECIMAL(18,2) NOT NULL DEFAULT 0,
  ReturnVal     DECIMAL(18,2) NOT NULL DEFAULT 0,
  PrintFlag     INT           NOT NULL DEFAULT 0,       -- 0 new, 1 held, 2 sent, 3 produced, 4 served
  RateFlag      INT           NOT NULL DEFAULT 0,
  PriceFlag     INT           NOT NULL DEFAULT 0,
  TimeFlag      INT           NOT NULL DEFAULT 0,       -- 0 untimed, 1 running, 2 stopped
  TimeP1        INT           NOT NULL DEFAULT 0,
  TimeP2        INT           NOT NULL DEFAULT 0,
  TimeP3        INT           NOT NULL DEFAULT 0,
  TimeP4        DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemLift      INT           NOT NULL DEFAULT 0,       -- 0 none, 1 to weigh, 2 weighed
  Remarks       VARCHAR(1000) NOT NULL DEFAULT '',
  PackageListNo INT           NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Bill_Item (Bill_No)
);

CREATE TABLE TCP_Bill_PayFor (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  Bill_No    VARCHAR(30)   NOT NULL DEFAULT '',
  TradeTime  DATETIME      NULL,
  TradeMan   VARCHAR(50)   NOT NULL DEFAULT '',
  PayForType VARCHAR(50)   NOT NULL DEFAULT '',
  PayForVal  DECIMAL(18,2) NOT NULL DEFAULT 0,
  Remarks    VARCHAR(500)  NOT NULL DEFAULT '',
  ReckonFlag INT           NOT NULL DEFAULT 0,         -- 1 posted by checkout, 0 deposit
  Sub_No     VARCHAR(30)   NOT NULL DEFAULT '',
  HListNo    INT           NOT NULL DEFAULT 0,
  SendFlag   INT           NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Bill_PayFor (Bill_No)
);

CREATE TABLE TCP_Item_Delete_List (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  DListNo    INT           NOT NULL DEFAULT 0,
  Bill_No    VARCHAR(30)   NOT NULL DEFAULT '',
  TableNo    VARCHAR(20)   NOT NULL DEFAULT '',
  RunName    VARCHAR(50)   NOT NULL DEFAULT '',
  ItemNo     VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName   VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell  VARCHAR(50)   NOT NULL DEFAULT '',
  ItemType   VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite  VARCHAR(20)   NOT NULL DEFAULT '',
  ItemPrice  DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemCount  DECIMAL(18,3) NOT NULL DEFAULT 0,
  DelCount   DECIMAL(18,3) NOT NULL DEFAULT 0,
  DelTyp     INT           NOT NULL DEFAULT 0,          -- 1 refund, else delete
  DelMan     VARCHAR(50)   NOT NULL DEFAULT '',
  DelTime    DATETIME      NULL,
  DelRemarks VARCHAR(200)  NOT NULL DEFAULT '',
  TradeMan   VARCHAR(50)   NOT NULL DEFAULT '',
  TradeTime  DATETIME      NULL,
  PRIMARY KEY (ListNo)
);

CREATE TABLE TCP_Item_Free_List (
  ListNo    INT           NOT NULL AUTO_INCREMENT,
  DListNo   INT           NOT NULL DEFAULT 0,
  Bill_No   VARCHAR(30)   NOT NULL DEFAULT '',
  TableNo   VARCHAR(20)   NOT NULL DEFAULT '',
  RunName   VARCHAR(50)   NOT NULL DEFAULT '',
  ItemNo    VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName  VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell VARCHAR(50)   NOT NULL DEFAULT '',
  ItemType  VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite VARCHAR(20)   NOT NULL DEFAULT '',
  ItemPrice DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemCount DECIMAL(18,3) NOT NULL DEFAULT 0,
  FreeMan   VARCHAR(50)   NOT NULL DEFAULT '',
  FreeTime  DATETIME      NULL,
  Remarks   VARCHAR(200)  NOT NULL DEFAULT '',
  TradeMan  VARCHAR(50)   NOT NULL DEFAULT '',
  TradeTime DATETIME      NULL,
  PRIMARY KEY (ListNo)
);

CREATE TABLE TCP_Product_Print_List (
  ListNo      INT           NOT NULL AUTO_INCREMENT,
  IListNo     INT           NOT NULL DEFAULT 0,         -- TCP_Bill_Item.ListNo
  DListNo     INT           NOT NULL DEFAULT 0,
  PListNo     INT           NOT NULL DEFAULT 0,
  TradeTime   DATETIME      NULL,
  PrintTime   DATETIME      NULL,
  UpTime      DATETIME      NULL,
  Bill_No     VARCHAR(30)   NOT NULL DEFAULT '',
  TableNo     VARCHAR(20)   NOT NULL DEFAULT '',
  ItemNo      VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName    VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell   VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite   VARCHAR(20)   NOT NULL DEFAULT '',
  ItemCount   DECIMAL(18,3) NOT NULL DEFAULT 0,
  ItemPrice   DECIMAL(18,2) NOT NULL DEFAULT 0,
  Remarks     VARCHAR(1000) NOT NULL DEFAULT '',
  BillRemarks VARCHAR(500)  NOT NULL DEFAULT '',
  PrintState  INT           NOT NULL DEFAULT 0,         -- 0 pending, 1 printed, 2 served, 9 printing
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Product_Print_List (PListNo, PrintState)
);

CREATE TABLE TCP_All_Printer (
  ListNo      INT          NOT NULL AUTO_INCREMENT,
  DListNo     INT          NOT NULL DEFAULT 0,
  PrinterName VARCHAR(100) NOT NULL DEFAULT '',
  PrinterType INT          NOT NULL DEFAULT 0,         -- 0 whole-bill notes, 1 item notes
  PRIMARY KEY (ListNo)
);

CREATE TABLE TCP_All_Item_List (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  AListNo    INT           NOT NULL DEFAULT 0,          -- TCP_All_Printer.ListNo
  TradeTime  DATETIME      NULL,
  TradeMan   VARCHAR(50)   NOT NULL DEFAULT '',
  PrintState INT           NOT NULL DEFAULT 0,
  PrintTime  DATETIME      NULL,
  Bill_No    VARCHAR(30)   NOT NULL DEFAULT '',
  TableNo    VARCHAR(20)   NOT NULL DEFAULT '',
  Remarks    VARCHAR(500)  NOT NULL DEFAULT '',
  ItemNo     VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName   VARCHAR(100)  NOT NULL DEFAULT '',
  ItemUnite  VARCHAR(20)   NOT NULL DEFAULT '',
  ItemCount  DECIMAL(18,3) NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo)
);

CREATE TABLE TCP_PayUp_List (
  ListNo        INT           NOT NULL AUTO_INCREMENT,
  DListNo       INT           NOT NULL DEFAULT 0,
  TradeTime     DATETIME      NULL,
  TradeMan      VARCHAR(50)   NOT NULL DEFAULT '',
  StartTime     DATETIME      NULL,
  EndTime       DATETIME      NULL,
  PayUp_Cash    DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_Credit  DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_VIP     DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_Hang    DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_Ticket  DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_AliPay  DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_WeiXin  DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_BarCode DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_Other   DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayUp_Sum     DECIMAL(18,2) NOT NULL DEFAULT 0,
  Remarks       VARCHAR(500)  NOT NULL DEFAULT '',
  CheckFlag     INT           NOT NULL DEFAULT 0,
  CheckTime     DATETIME      NULL,
  CheckMan      VARCHAR(50)   NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo)
);

-- ---------------------------------------------------------------------------------------------
-- Bookings and SMS
-- ---------------------------------------------------------------------------------------------

CREATE TABLE TCP_Book_Bill (
  ListNo      INT          NOT NULL AUTO_INCREMENT,
  DListNo     INT          NOT NULL DEFAULT 0,
  TradeTime   DATETIME     NULL,
  TradeMan    VARCHAR(50)  NOT NULL DEFAULT '',
  BillState   INT          NOT NULL DEFAULT 0,          -- 0 booked, 1 received, 2 done, 3 cancelled
  BillDate    DATETIME     NULL,
  BillRuns    VARCHAR(50)  NOT NULL DEFAULT '',
  CustomName  VARCHAR(100) NOT NULL DEFAULT '',
  CustomCount INT          NOT NULL DEFAULT 0,
  CustomTel   VARCHAR(50)  NOT NULL DEFAULT '',
  CustomEmail VARCHAR(100) NOT NULL DEFAULT '',
  Remarks     VARCHAR(500) NOT NULL DEFAULT '',
  TableCount  INT          NOT NULL DEFAULT 0,
  DoWithDate  DATETIME     NULL,
  DoWithMan   VARCHAR(50)  NOT NULL DEFAULT '',
  SaleMan     VARCHAR(50)  NOT NULL DEFAULT '',
  CustomType  VARCHAR(50)  NOT NULL DEFAULT '',
  intSMS      INT          NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Book_Bill (DListNo, BillDate)
);

CREATE TABLE TCP_Book_Table (
  ListNo    INT         NOT NULL AUTO_INCREMENT,
  BListNo   INT         NOT NULL DEFAULT 0,
  TradeTime DATETIME    NULL,
  TradeMan  VARCHAR(50) NOT NULL DEFAULT '',
  TableNo   VARCHAR(20) NOT NULL DEFAULT '',
  TableName VARCHAR(50) NOT NULL DEFAULT '',
  TableNum  INT         NOT NULL DEFAULT 0,
  TableType VARCHAR(50) NOT NULL DEFAULT '',            -- type name
  MainFlag  INT         NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TCP_Book_Table (BListNo, TableNo)
);

CREATE TABLE TCP_Book_Item (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  BListNo    INT           NOT NULL DEFAULT 0,
  ItemCount  DECIMAL(18,3) NOT NULL DEFAULT 0,
  ItemValue  DECIMAL(18,2) NOT NULL DEFAULT 0,
  ItemRate   DECIMAL(9,2)  NOT NULL DEFAULT 100,
  ItemNo     VARCHAR(30)   NOT NULL DEFAULT '',
  ItemName   VARCHAR(100)  NOT NULL DEFAULT '',
  ItemSpell  VARCHAR(50)   NOT NULL DEFAULT '',
  ItemUnite  VARCHAR(20)   NOT NULL DEFAULT '',
  ItemPrice  DECIMAL(18,2) NOT NULL DEFAULT 0,
  Remarks    VARCHAR(500)  NOT NULL DEFAULT '',
  ItemType   VARCHAR(50)   NOT NULL DEFAULT '',
  TypeListNo INT           NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Book_Item (BListNo)
);

CREATE TABLE TCP_Book_PayFor (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  BListNo    INT           NOT NULL DEFAULT 0,
  TradeTime  DATETIME      NULL,
  TradeMan   VARCHAR(50)   NOT NULL DEFAULT '',
  PayForType VARCHAR(50)   NOT NULL DEFAULT '',
  PayForVal  DECIMAL(18,2) NOT NULL DEFAULT 0,          -- negative: refund
  Remarks    VARCHAR(500)  NOT NULL DEFAULT '',
  PUListNo   INT           NULL DEFAULT 0,              -- hand-over; 0 or NULL: not handed over
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Book_PayFor (BListNo)
);

CREATE TABLE Web_SMS_Modul (
  Item_Name   VARCHAR(50) NOT NULL,
  Item_Temp   TEXT        NULL,
  EnabledFlag INT         NOT NULL DEFAULT 0,
  PRIMARY KEY (Item_Name)
);

CREATE TABLE Web_SMS_Item (
  ListNo        INT           NOT NULL AUTO_INCREMENT,
  TradeTime     DATETIME      NULL,
  SMS_State     INT           NOT NULL DEFAULT 0,
  SMS_TelNo     VARCHAR(50)   NOT NULL DEFAULT '',
  SMS_Text      VARCHAR(1000) NOT NULL DEFAULT '',
  SMS_SendTime  DATETIME      NULL,
  Chain_No      VARCHAR(20)   NOT NULL DEFAULT '',
  VIP_SubNo     VARCHAR(30)   NOT NULL DEFAULT '',
  VIP_SubName   VARCHAR(50)   NOT NULL DEFAULT '',
  Remarks       VARCHAR(200)  NOT NULL DEFAULT '',
  BillListNo    VARCHAR(20)   NOT NULL DEFAULT '',       -- the program inserts ''
  SMS_Retry     INT           NOT NULL DEFAULT 0,
  SMS_GRP       VARCHAR(50)   NOT NULL DEFAULT '',
  SMS_AcconutNo VARCHAR(50)   NOT NULL DEFAULT '',
  SMS_Result    VARCHAR(200)  NOT NULL DEFAULT '',
  SMS_IsGroup   INT           NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo)
);

-- ---------------------------------------------------------------------------------------------
-- Stock
-- ---------------------------------------------------------------------------------------------

CREATE TABLE TCP_Stock_Bill (
  Bill_No    VARCHAR(30) NOT NULL,
  DListNo    INT         NOT NULL DEFAULT 0,
  StockName  VARCHAR(50) NOT NULL DEFAULT '',
  CheckFlag  INT         NOT NULL DEFAULT 0,
  Trade_Type INT         NULL DEFAULT 0,                -- 0/2 receipts, 1/3 issues
  OrderNo    VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (Bill_No)
);

CREATE TABLE TCP_Stock_Bill_Item (
  ListNo        INT           NOT NULL AUTO_INCREMENT,
  Bill_No       VARCHAR(30)   NOT NULL DEFAULT '',
  Item_No       VARCHAR(30)   NOT NULL DEFAULT '',
  Item_Price    DECIMAL(18,4) NOT NULL DEFAULT 0,
  Item_CountIn  DECIMAL(18,3) NOT NULL DEFAULT 0,
  Item_CountOut DECIMAL(18,3) NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo),
  KEY ix_TCP_Stock_Bill_Item (Bill_No)
);

CREATE TABLE TCP_MoveTo_Bill (
  Bill_No        VARCHAR(30)   NOT NULL,
  DListNo        INT           NOT NULL DEFAULT 0,
  Trade_Date     DATETIME      NULL,
  Trade_Man      VARCHAR(50)   NOT NULL DEFAULT '',
  OutStock_Name  VARCHAR(50)   NOT NULL DEFAULT '',
  InStock_Name   VARCHAR(50)   NOT NULL DEFAULT '',
  OutBill_No     VARCHAR(30)   NOT NULL DEFAULT '',
  InBill_No      VARCHAR(30)   NOT NULL DEFAULT '',
  OutDepart_Name VARCHAR(50)   NOT NULL DEFAULT '',
  OutReci_Man    VARCHAR(50)   NOT NULL DEFAULT '',
  Item_Count     DECIMAL(18,3) NOT NULL DEFAULT 0,
  Item_Value     DECIMAL(18,2) NOT NULL DEFAULT 0,
  Remarks        VARCHAR(500)  NOT NULL DEFAULT '',
  Check_Flag     INT           NULL DEFAULT 0,
  PRIMARY KEY (Bill_No)
);

-- ---------------------------------------------------------------------------------------------
-- Hotel side: room orders, room charges, hang-account customers, vouchers
-- ---------------------------------------------------------------------------------------------

CREATE TABLE TR_Order_Inform (
  Order_No       VARCHAR(30)  NOT NULL,
  Chain_No       VARCHAR(20)  NOT NULL DEFAULT '',
  Order_State    INT          NOT NULL DEFAULT 0,       -- 0 and 1 active
  TempFlag       INT          NOT NULL DEFAULT 0,       -- 1 temporary (non-room) account
  MadeTime       DATETIME     NULL,
  Custom_Name    VARCHAR(100) NOT NULL DEFAULT '',
  Custom_Type    VARCHAR(50)  NOT NULL DEFAULT '',
  Custom_No      VARCHAR(30)  NOT NULL DEFAULT '',
  Custom_Company VARCHAR(100) NOT NULL DEFAULT '',
  CheckInTime    DATETIME     NULL,
  CheckOutTime   DATETIME     NULL,
  SelRoomState   INT          NOT NULL DEFAULT 0,
  Book_LinkMan   VARCHAR(50)  NOT NULL DEFAULT '',
  Book_LinkTel   VARCHAR(50)  NOT NULL DEFAULT '',
  Vip_SubNo      VARCHAR(30)  NOT NULL DEFAULT '',
  Remarks        VARCHAR(500) NOT NULL DEFAULT '',
  PRIMARY KEY (Order_No)
);

CREATE TABLE TR_Order_Room_List (
  ListNo         INT           NOT NULL AUTO_INCREMENT,
  Order_No       VARCHAR(30)   NOT NULL DEFAULT '',
  Room_No        VARCHAR(20)   NOT NULL DEFAULT '',
  Man_Name       VARCHAR(50)   NOT NULL DEFAULT '',
  RoomPrice      DECIMAL(18,2) NOT NULL DEFAULT 0,
  SelectRoomTime DATETIME      NULL,
  Cancel_Date    DATETIME      NULL,                    -- expected departure (预离)
  Room_BillState INT           NOT NULL DEFAULT 0,      -- 2 in house
  PRIMARY KEY (ListNo),
  KEY ix_TR_Order_Room_List (Order_No)
);

CREATE TABLE TR_Consume_List (
  ListNo       INT           NOT NULL AUTO_INCREMENT,
  BListNo      INT           NOT NULL DEFAULT 0,        -- TR_Order_Room_List.ListNo, 0 the order itself
  Order_No     VARCHAR(30)   NOT NULL DEFAULT '',
  Item_Value   DECIMAL(18,2) NOT NULL DEFAULT 0,        -- charge
  PayFor_Value DECIMAL(18,2) NOT NULL DEFAULT 0,        -- payment
  Bill_No      VARCHAR(30)   NOT NULL DEFAULT '',       -- POS bill a room charge came from
  TradeTime    DATETIME      NULL,
  TradeMan     VARCHAR(50)   NOT NULL DEFAULT '',
  Remarks      VARCHAR(200)  NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  KEY ix_TR_Consume_List (Order_No),
  KEY ix_TR_Consume_List_Bill (Bill_No)
);

CREATE TABLE TR_RoomCreditPre_List (
  ListNo    INT           NOT NULL AUTO_INCREMENT,
  BListNo   INT           NOT NULL DEFAULT 0,
  OrderNo   VARCHAR(30)   NOT NULL DEFAULT '',
  Chain_No  VARCHAR(20)   NOT NULL DEFAULT '',
  CreditVal DECIMAL(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (ListNo)
);

CREATE TABLE TR_Custom_Inform (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  Chain_No   VARCHAR(20)   NOT NULL DEFAULT '',
  CustomNo   VARCHAR(30)   NOT NULL DEFAULT '',
  CustomName VARCHAR(100)  NOT NULL DEFAULT '',
  CustomType VARCHAR(50)   NOT NULL DEFAULT '',
  HangLimit  DECIMAL(18,2) NOT NULL DEFAULT 0,        -- 0: no limit
  HangSumAll DECIMAL(18,2) NOT NULL DEFAULT 0,        -- amount charged and not yet repaid
  HangFlag   INT           NOT NULL DEFAULT 0,        -- 1: may charge to the account
  CustomPswd VARCHAR(50)   NOT NULL DEFAULT '',       -- asked for when not empty
  Remarks    VARCHAR(500)  NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  UNIQUE KEY uq_TR_Custom_Inform (Chain_No, CustomNo)
);

CREATE TABLE TR_Custom_Dubt_List (
  ListNo       INT           NOT NULL AUTO_INCREMENT,
  CustomListNo INT           NOT NULL DEFAULT 0,        -- TR_Custom_Inform.ListNo
  DepartName   VARCHAR(50)   NOT NULL DEFAULT '',
  PayUpListNo  INT           NOT NULL DEFAULT 0,        -- 0: not handed over
  TradeTime    DATETIME      NULL,
  ScoreValue   DECIMAL(18,2) NOT NULL DEFAULT 0,        -- charged
  PayForValue  DECIMAL(18,2) NOT NULL DEFAULT 0,        -- repaid
  PRIMARY KEY (ListNo),
  KEY ix_TR_Custom_Dubt_List (CustomListNo)
);

CREATE TABLE TR_Vouchers_Item (
  ListNo     INT           NOT NULL AUTO_INCREMENT,
  Item_No    VARCHAR(30)   NOT NULL DEFAULT '',
  Item_Value DECIMAL(18,2) NOT NULL DEFAULT 0,
  Item_State INT           NOT NULL DEFAULT 1,          -- 1 usable (frmReckon refuses any other), 2 used
  EndTime    DATETIME      NULL,
  PRIMARY KEY (ListNo),
  KEY ix_TR_Vouchers_Item (Item_No)
);

-- ---------------------------------------------------------------------------------------------
-- Members
-- ---------------------------------------------------------------------------------------------

CREATE TABLE VIP_Main (
  VIP_No       VARCHAR(30)   NOT NULL,
  VIP_Type     VARCHAR(50)   NOT NULL DEFAULT '',
  VIP_LiftSum  DECIMAL(18,2) NOT NULL DEFAULT 0,        -- balance
  VIP_IntegVal DECIMAL(18,2) NOT NULL DEFAULT 0,        -- points
  VIP_HangFlag INT           NOT NULL DEFAULT 0,        -- > 0: balance may go negative
  PRIMARY KEY (VIP_No)
);

CREATE TABLE VIP_Item (
  Sub_No   VARCHAR(30) NOT NULL,
  VIP_No   VARCHAR(30) NOT NULL DEFAULT '',
  Sub_Name VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (Sub_No),
  KEY ix_VIP_Item (VIP_No)
);

CREATE TABLE VIP_Type (
  Type_Name VARCHAR(50) NOT NULL,
  Type_All  INT         NOT NULL DEFAULT 0,             -- 1: every chain
  PRIMARY KEY (Type_Name)
);

CREATE TABLE VIP_Type_Chain (
  Type_Name VARCHAR(50) NOT NULL,
  Chain_No  VARCHAR(20) NOT NULL,
  PRIMARY KEY (Type_Name, Chain_No)
);

-- member top-ups, written by the member system; frmVIPConsumeSelList lists them for the voucher
CREATE TABLE VIP_Consume_List (
  List_No     INT           NOT NULL AUTO_INCREMENT,
  Remarks     VARCHAR(500)  NOT NULL DEFAULT '',        -- "PayID:" + the scan-pay bill number
  Sub_No      VARCHAR(30)   NOT NULL DEFAULT '',        -- card (VIP_Item.Sub_No)
  VIP_ChainNo VARCHAR(20)   NOT NULL DEFAULT '',        -- the member's branch
  PayType     VARCHAR(50)   NOT NULL DEFAULT '',
  PayFor      DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayFree     DECIMAL(18,2) NOT NULL DEFAULT 0,         -- given on top
  LeaveSum    DECIMAL(18,2) NOT NULL DEFAULT 0,         -- balance after the top-up
  SalerName   VARCHAR(50)   NOT NULL DEFAULT '',
  TradeTime   DATETIME      NULL,
  PRIMARY KEY (List_No)
);

-- ---------------------------------------------------------------------------------------------
-- WeChat orders (written by the web shop)
-- ---------------------------------------------------------------------------------------------

CREATE TABLE WX_Bill_Inform (
  Bill_No     VARCHAR(30)   NOT NULL,
  BillState   INT           NOT NULL DEFAULT 0,         -- 0 unpaid, 1 paid, 2 accepted, 3 done, 4 cancelled
  Sub_No      VARCHAR(30)   NOT NULL DEFAULT '',
  ItemCount   INT           NOT NULL DEFAULT 0,
  ItemValue   DECIMAL(18,2) NOT NULL DEFAULT 0,
  PayForTime  DATETIME      NULL,
  PayForType  VARCHAR(50)   NOT NULL DEFAULT '',
  SendOutTime DATETIME      NULL,
  SendOutMan  VARCHAR(50)   NOT NULL DEFAULT '',
  FinishTime  DATETIME      NULL,
  FinishMan   VARCHAR(50)   NOT NULL DEFAULT '',
  ReceiveTel  VARCHAR(50)   NOT NULL DEFAULT '',
  ReceiveMan  VARCHAR(50)   NOT NULL DEFAULT '',
  ReceiveAddr VARCHAR(200)  NOT NULL DEFAULT '',
  TableNo     VARCHAR(20)   NOT NULL DEFAULT '',
  ManCount    INT           NOT NULL DEFAULT 0,
  PRIMARY KEY (Bill_No)
);

CREATE TABLE WX_Bill_Item (
  ListNo      INT           NOT NULL AUTO_INCREMENT,
  Bill_No     VARCHAR(30)   NOT NULL DEFAULT '',
  Item_No     VARCHAR(30)   NOT NULL DEFAULT '',
  Item_Name   VARCHAR(100)  NOT NULL DEFAULT '',
  wxitemtype  VARCHAR(50)   NOT NULL DEFAULT '',
  Item_Unite  VARCHAR(20)   NOT NULL DEFAULT '',
  Item_Price  DECIMAL(18,2) NOT NULL DEFAULT 0,
  Item_Count  DECIMAL(18,3) NOT NULL DEFAULT 0,
  Remarks     VARCHAR(200)  NOT NULL DEFAULT '',
  PRIMARY KEY (ListNo),
  KEY ix_WX_Bill_Item (Bill_No)
);
