-- HotelGXIF: stored procedures and functions of the TDepartPos point-of-sale program, for MariaDB.
-- Loaded after 01_schema.sql by the mariadb client (stubs/SqlServer/start-db.sh); it can be loaded again.
-- The program calls them as EXECUTE p a,b; the SQL Server stand-in sends CALL p(a,b), padding the
-- parameters a call leaves out with NULL. A procedure read through GetDateSet answers with one
-- row (RetCode) as its first result set; one run through RunCommSql refuses with SIGNAL 45000.
-- State codes and money rules: shared/gaps/db-procs.md §0. Procedures named TCPX_ are helpers
-- used only by the procedures here; they start no transaction of their own.

DELIMITER //

-- ---------------------------------------------------------------------------------------------
-- Helpers
-- ---------------------------------------------------------------------------------------------

-- Opens a bill (state 1, or 0 booking) on a free table; p_Ret = new Bill_No, else the table state 1-4, or 9 if unknown.
CREATE OR REPLACE PROCEDURE TCPX_OpenBill(IN p_DListNo INT, IN p_TableNo VARCHAR(20), IN p_User VARCHAR(50),
  IN p_RunName VARCHAR(50), IN p_ManCount INT, IN p_CustomName VARCHAR(100), IN p_CustomNo VARCHAR(30),
  IN p_SubNo VARCHAR(30), IN p_FastModle INT, IN p_ServerMan VARCHAR(50), IN p_Remarks VARCHAR(500),
  IN p_SalerMan VARCHAR(50), IN p_WillComTime DATETIME, IN p_State INT, OUT p_Ret VARCHAR(30))
BEGIN
  DECLARE v_TListNo INT DEFAULT NULL;
  DECLARE v_TState INT DEFAULT 0;
  DECLARE v_TName VARCHAR(50) DEFAULT '';
  DECLARE v_Chain VARCHAR(20) DEFAULT NULL;
  DECLARE v_Flag VARCHAR(20) DEFAULT '';
  DECLARE v_Head VARCHAR(30);
  DECLARE v_Seq INT;
  SET p_Ret = '9';
  SELECT a.ListNo, a.TableState, a.TableName INTO v_TListNo, v_TState, v_TName
    FROM TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
   WHERE a.TableNo = p_TableNo AND b.DListNo = p_DListNo ORDER BY a.ListNo LIMIT 1 FOR UPDATE;
  SELECT Chain_No, DepartFlag INTO v_Chain, v_Flag FROM TCP_Depart_Inform WHERE ListNo = p_DListNo;
  IF v_TListNo IS NOT NULL AND v_Chain IS NOT NULL THEN
    IF v_TState <> 0 THEN
      SET p_Ret = CAST(v_TState AS CHAR);
    ELSE
      -- chain + department flag (or number) + yyMMdd + daily sequence: longer than 10, sorts by time
      SET v_Head = CONCAT(v_Chain, IF(v_Flag = '', p_DListNo, v_Flag), DATE_FORMAT(NOW(), '%y%m%d'));
      SELECT IFNULL(MAX(CAST(SUBSTRING(Bill_No, CHAR_LENGTH(v_Head) + 1) AS UNSIGNED)), 0) + 1 INTO v_Seq
        FROM TCP_Bill_Inform WHERE Bill_No LIKE CONCAT(v_Head, '%') FOR UPDATE;
      SET p_Ret = CONCAT(v_Head, IF(v_Seq > 9999, v_Seq, LPAD(v_Seq, 4, '0')));
      INSERT INTO TCP_Bill_Inform (Bill_No, DListNo, Chain_No, TableNo, TableName, TradeTime, TradeMan, RunName,
             ManCount, CustomName, CustomNo, Sub_No, Remarks, FastModle, BillState, RateVal, ServerMan, SalerMan,
             PUListNo, CheckFlag, WillComTime)
      VALUES (p_Ret, p_DListNo, v_Chain, p_TableNo, v_TName, NOW(), IFNULL(p_User, ''), IFNULL(p_RunName, ''),
             IFNULL(p_ManCount, 0), IFNULL(p_CustomName, ''), IFNULL(p_CustomNo, ''), IFNULL(p_SubNo, ''),
             IFNULL(p_Remarks, ''), IF(p_FastModle > 0, 1, 0), p_State, 100, IFNULL(p_ServerMan, ''),
             IFNULL(p_SalerMan, ''), 0, 0, p_WillComTime);
      UPDATE TCP_Table_Inform SET TableState = IF(p_State = 0, 3, 1) WHERE ListNo = v_TListNo;
    END IF;
  END IF;
END //

-- Resets a table in use or booked from its bills: 1 with an open bill, 3 with a booking bill, else 0.
CREATE OR REPLACE PROCEDURE TCPX_FreeTable(IN p_DListNo INT, IN p_TableNo VARCHAR(20))
BEGIN
  UPDATE TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
     SET a.TableState = CASE
           WHEN EXISTS (SELECT 1 FROM TCP_Bill_Inform e WHERE e.DListNo = p_DListNo AND e.TableNo = p_TableNo AND e.BillState = 1) THEN 1
           WHEN EXISTS (SELECT 1 FROM TCP_Bill_Inform e WHERE e.DListNo = p_DListNo AND e.TableNo = p_TableNo AND e.BillState = 0) THEN 3
           ELSE 0 END
   WHERE a.TableNo = p_TableNo AND b.DListNo = p_DListNo AND a.TableState IN (1, 3);
END //

-- Adds a menu item to an open bill (a rate-100 line takes the bill rate); p_Ret '1' saved, '0' sold out, NULL failed.
CREATE OR REPLACE PROCEDURE TCPX_AddItem(IN p_BillNo VARCHAR(30), IN p_ItemNo VARCHAR(30), IN p_Price DECIMAL(18,2),
  IN p_Count DECIMAL(18,3), IN p_Rate DECIMAL(9,2), IN p_State INT, IN p_User VARCHAR(50),
  IN p_Remarks VARCHAR(1000), OUT p_Ret VARCHAR(10))
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_RateVal DECIMAL(9,2) DEFAULT 100;
  DECLARE v_ItemListNo INT DEFAULT NULL;
  DECLARE v_Clear INT DEFAULT 0;
  DECLARE v_ClearCount DECIMAL(18,3) DEFAULT 0;
  DECLARE v_RateFlag INT DEFAULT 0;
  DECLARE v_Rate DECIMAL(9,2);
  SET p_Ret = NULL;
  SELECT DListNo, RateVal INTO v_DListNo, v_RateVal FROM TCP_Bill_Inform
   WHERE Bill_No = p_BillNo AND BillState IN (1, 9);
  IF v_DListNo IS NOT NULL AND p_Count IS NOT NULL AND p_Price IS NOT NULL THEN
    SELECT a.ListNo, a.SellClearFlag, a.SellClearCount, a.RateFlag INTO v_ItemListNo, v_Clear, v_ClearCount, v_RateFlag
      FROM TCP_Item_List a JOIN TCP_Item_Type b ON a.TypeListNo = b.ListNo
     WHERE a.ItemNo = p_ItemNo AND b.DListNo = v_DListNo ORDER BY a.OrderFlag DESC, a.ListNo LIMIT 1 FOR UPDATE;
    IF v_ItemListNo IS NOT NULL THEN
      IF v_Clear > 0 AND v_ClearCount < p_Count THEN
        SET p_Ret = '0';
      ELSE
        IF v_Clear > 0 THEN
          UPDATE TCP_Item_List SET SellClearCount = SellClearCount - p_Count WHERE ListNo = v_ItemListNo;
        END IF;
        SET v_Rate = IFNULL(p_Rate, 100);
        IF v_Rate = 100 AND v_RateFlag > 0 THEN SET v_Rate = v_RateVal; END IF;
        INSERT INTO TCP_Bill_Item (Bill_No, TradeTime, TradeMan, ItemNo, ItemName, ItemSpell, ItemUnite, ItemType,
               TypeListNo, ItemCount, ItemPrice, ItemRate, ItemValue, ItemCost, FreePrice, ReturnVal, PrintFlag,
               RateFlag, PriceFlag, TimeFlag, TimeP1, TimeP2, TimeP3, TimeP4, ItemLift, Remarks, PackageListNo)
        SELECT p_BillNo, NOW(), IFNULL(p_User, ''), a.ItemNo, a.ItemName, a.ItemSpell, a.ItemUnite, b.TypeName,
               a.TypeListNo, p_Count, p_Price, v_Rate, ROUND(p_Count * p_Price * v_Rate * 0.01, 2), a.ItemCost, 0,
               a.ReturnVal, IFNULL(p_State, 0), a.RateFlag, a.PriceFlag, IF(a.TimeFlag > 0, 1, 0),
               a.TimeP1, a.TimeP2, a.TimeP3, a.TimeP4, IF(a.ItemLift > 0, 1, 0), IFNULL(p_Remarks, ''), 0
          FROM TCP_Item_List a JOIN TCP_Item_Type b ON a.TypeListNo = b.ListNo WHERE a.ListNo = v_ItemListNo;
        SET p_Ret = '1';
      END IF;
    END IF;
  END IF;
END //

-- Queues a bill's new lines (PrintFlag 0) for its production points and marks them sent (2).
CREATE OR REPLACE PROCEDURE TCPX_SendToPrint(IN p_BillNo VARCHAR(30))
BEGIN
  INSERT INTO TCP_Product_Print_List (IListNo, DListNo, PListNo, TradeTime, Bill_No, TableNo, ItemNo, ItemName,
         ItemSpell, ItemUnite, ItemCount, ItemPrice, Remarks, BillRemarks, PrintState)
  SELECT i.ListNo, b.DListNo, p.ListNo, NOW(), b.Bill_No, b.TableNo, i.ItemNo, i.ItemName, i.ItemSpell,
         i.ItemUnite, i.ItemCount, i.ItemPrice, i.Remarks, b.Remarks, 0
    FROM TCP_Bill_Item i
    JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
    JOIN TCP_Depart_Inform d ON d.ListNo = b.DListNo
    JOIN TCP_Product_List p ON p.DListNo = b.DListNo
   WHERE i.Bill_No = p_BillNo AND i.PrintFlag = 0 AND NOT (i.ItemCount < 0 AND d.NumFSNoPrint = 1)
     AND (p.AllPrint = 1 OR EXISTS (SELECT 1 FROM TCP_Product_Type t WHERE t.PListNo = p.ListNo AND t.TypeListNo = i.TypeListNo))
   ORDER BY i.ListNo, p.ListNo;
  UPDATE TCP_Bill_Item SET PrintFlag = 2 WHERE Bill_No = p_BillNo AND PrintFlag = 0;
END //

-- Stops (0) a running timed line, pricing it by TimeP1 free / TimeP2 covered / TimeP4 per TimeP3 minutes, or resumes (1) it.
CREATE OR REPLACE PROCEDURE TCPX_StopTime(IN p_ListNo INT, IN p_Flag INT)
BEGIN
  DECLARE v_Min INT;
  IF p_Flag = 0 THEN
    -- TimeP1 free minutes, TimeP2 minutes the item price covers, then TimeP4 per TimeP3 minutes
    SELECT GREATEST(TIMESTAMPDIFF(MINUTE, DATE_FORMAT(TradeTime, '%Y-%m-%d %H:%i'), DATE_FORMAT(NOW(), '%Y-%m-%d %H:%i')), 0)
      INTO v_Min FROM TCP_Bill_Item WHERE ListNo = p_ListNo AND TimeFlag = 1;
    UPDATE TCP_Bill_Item
       SET ItemPrice = CASE WHEN v_Min <= TimeP1 THEN 0
                            WHEN v_Min <= TimeP2 OR TimeP3 <= 0 THEN ItemPrice
                            ELSE ItemPrice + CEIL((v_Min - TimeP2) / TimeP3) * TimeP4 END,
           ItemValue = ROUND(ItemCount * ItemPrice * ItemRate * 0.01, 2),
           TimeFlag = 2,
           Remarks = CONCAT(DATE_FORMAT(TradeTime, '%Y-%m-%d %H:%i'), '    历时：', v_Min DIV 60, ' 小时,', v_Min MOD 60, ' 分钟')
     WHERE ListNo = p_ListNo AND TimeFlag = 1;
  ELSE
    UPDATE TCP_Bill_Item i
      JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
      LEFT JOIN (SELECT a.ItemNo, a.ItemPrice, t.DListNo FROM TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo) c
             ON c.ItemNo = i.ItemNo AND c.DListNo = b.DListNo
       SET i.ItemPrice = IFNULL(c.ItemPrice, i.ItemPrice),
           i.ItemValue = ROUND(i.ItemCount * IFNULL(c.ItemPrice, i.ItemPrice) * i.ItemRate * 0.01, 2),
           i.TimeFlag = 1, i.Remarks = ''
     WHERE i.ListNo = p_ListNo AND i.TimeFlag = 2;
  END IF;
END //

-- Charges an amount to a hang-account customer of the chain; p_DebtNo = the new TR_Custom_Dubt_List row.
CREATE OR REPLACE PROCEDURE TCPX_HangDebt(IN p_ChainNo VARCHAR(20), IN p_DListNo INT, IN p_CustomNo VARCHAR(30),
  IN p_Val DECIMAL(18,2), OUT p_DebtNo INT, OUT p_Name VARCHAR(100))
BEGIN
  DECLARE v_CListNo INT DEFAULT NULL;
  SELECT ListNo, CustomName INTO v_CListNo, p_Name FROM TR_Custom_Inform
   WHERE Chain_No = p_ChainNo AND CustomNo = p_CustomNo FOR UPDATE;
  IF v_CListNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '挂账客户不存在！';
  END IF;
  INSERT INTO TR_Custom_Dubt_List (CustomListNo, DepartName, PayUpListNo, TradeTime, ScoreValue, PayForValue)
  SELECT v_CListNo, DepartName, 0, NOW(), p_Val, 0 FROM TCP_Depart_Inform WHERE ListNo = p_DListNo;
  SET p_DebtNo = LAST_INSERT_ID();
  UPDATE TR_Custom_Inform SET HangSumAll = HangSumAll + p_Val WHERE ListNo = v_CListNo;
END //

-- Takes an amount from a member card's balance (refused when too low unless VIP_HangFlag); the payment
-- row is the caller's (VIP_Consume_List holds top-ups only).
CREATE OR REPLACE PROCEDURE TCPX_VipPay(IN p_SubNo VARCHAR(30), IN p_Val DECIMAL(18,2), OUT p_Name VARCHAR(50))
BEGIN
  DECLARE v_VIPNo VARCHAR(30) DEFAULT NULL;
  DECLARE v_Left DECIMAL(18,2) DEFAULT 0;
  DECLARE v_Hang INT DEFAULT 0;
  SELECT a.VIP_No, a.VIP_LiftSum, a.VIP_HangFlag, b.Sub_Name INTO v_VIPNo, v_Left, v_Hang, p_Name
    FROM VIP_Main a JOIN VIP_Item b ON a.VIP_No = b.VIP_No WHERE b.Sub_No = p_SubNo FOR UPDATE;
  IF v_VIPNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '会员卡不存在！';
  END IF;
  IF v_Left < p_Val AND v_Hang <= 0 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '会员卡余额不足！';
  END IF;
  UPDATE VIP_Main SET VIP_LiftSum = VIP_LiftSum - p_Val WHERE VIP_No = v_VIPNo;
END //

-- Refreshes a bill's totals and closes it as settled (2) or suspended (9, at p_FactValue), then frees its table.
CREATE OR REPLACE PROCEDURE TCPX_CloseBill(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_State INT,
  IN p_FactValue DECIMAL(18,2), IN p_Invoice DECIMAL(18,2))
BEGIN
  DECLARE v_DListNo INT;
  DECLARE v_TableNo VARCHAR(20);
  DECLARE v_Count DECIMAL(18,3);
  DECLARE v_Value DECIMAL(18,2);
  DECLARE v_Should DECIMAL(18,2);
  DECLARE v_Paid DECIMAL(18,2);
  DECLARE v_Types VARCHAR(500);
  SELECT DListNo, TableNo INTO v_DListNo, v_TableNo FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo;
  SELECT IFNULL(SUM(ItemCount), 0), IFNULL(SUM(ROUND(ItemCount * ItemPrice, 2)), 0), IFNULL(SUM(ItemValue), 0)
    INTO v_Count, v_Value, v_Should FROM TCP_Bill_Item WHERE Bill_No = p_BillNo;
  -- PrintTemp is what the receipt prints as its payment methods and amounts: 现金:52.00,会员卡:30.00
  SELECT IFNULL(SUM(v), 0), GROUP_CONCAT(CONCAT(PayForType, ':', v) ORDER BY PayForType SEPARATOR ',')
    INTO v_Paid, v_Types FROM (SELECT PayForType, SUM(PayForVal) AS v FROM TCP_Bill_PayFor WHERE Bill_No = p_BillNo
                               GROUP BY PayForType HAVING SUM(PayForVal) <> 0) t;
  IF p_State = 2 THEN
    UPDATE TCP_Bill_Inform
       SET BillState = 2, ReckonTime = NOW(), ReckonMan = IFNULL(p_User, ''), ItemCount = v_Count, ItemValue = v_Value,
           ShouldValue = v_Should, FactValue = v_Paid, AllBillRate = v_Should - v_Paid,
           InvoiceVal = IFNULL(p_Invoice, 0), PrintTemp = LEFT(IFNULL(v_Types, ''), 200)
     WHERE Bill_No = p_BillNo;
  ELSE
    UPDATE TCP_Bill_Inform
       SET BillState = p_State, ItemCount = v_Count, ItemValue = v_Value, ShouldValue = v_Should,
           FactValue = IFNULL(p_FactValue, v_Should), AllBillRate = v_Should - IFNULL(p_FactValue, v_Should)
     WHERE Bill_No = p_BillNo;
  END IF;
  CALL TCPX_FreeTable(v_DListNo, v_TableNo);
END //

-- Returns p_Count of a line: logged; unsent (or CancelDelFlag) lines shrink in place, sent ones get a negative copy.
CREATE OR REPLACE PROCEDURE TCPX_DeleteItem(IN p_ListNo INT, IN p_DelTyp INT, IN p_Count DECIMAL(18,3),
  IN p_User VARCHAR(50), IN p_Reason VARCHAR(200))
BEGIN
  DECLARE v_BillNo VARCHAR(30) DEFAULT NULL;
  DECLARE v_DListNo INT;
  DECLARE v_Count DECIMAL(18,3);
  DECLARE v_PrintFlag INT;
  DECLARE v_DelFlag INT DEFAULT 0;
  DECLARE v_ItemNo VARCHAR(30);
  SELECT i.Bill_No, b.DListNo, i.ItemCount, i.PrintFlag, IFNULL(d.CancelDelFlag, 0), i.ItemNo
    INTO v_BillNo, v_DListNo, v_Count, v_PrintFlag, v_DelFlag, v_ItemNo
    FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
    LEFT JOIN TCP_Depart_Inform d ON d.ListNo = b.DListNo
   WHERE i.ListNo = p_ListNo AND b.BillState IN (1, 9) FOR UPDATE;
  IF v_BillNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '点单项目不存在或单据已结账！';
  END IF;
  IF p_Count IS NULL OR p_Count <= 0 OR p_Count > v_Count THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '退单数量不能大于原点单数！';
  END IF;
  INSERT INTO TCP_Item_Delete_List (DListNo, Bill_No, TableNo, RunName, ItemNo, ItemName, ItemSpell, ItemType,
         ItemUnite, ItemPrice, ItemCount, DelCount, DelTyp, DelMan, DelTime, DelRemarks, TradeMan, TradeTime)
  SELECT b.DListNo, b.Bill_No, b.TableNo, b.RunName, i.ItemNo, i.ItemName, i.ItemSpell, i.ItemType, i.ItemUnite,
         i.ItemPrice, i.ItemCount, p_Count, IFNULL(p_DelTyp, 0), IFNULL(p_User, ''), NOW(), LEFT(IFNULL(p_Reason, ''), 200),
         i.TradeMan, i.TradeTime
    FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No WHERE i.ListNo = p_ListNo;
  IF v_DelFlag = 1 OR v_PrintFlag < 2 THEN
    IF p_Count = v_Count THEN
      DELETE FROM TCP_Bill_Item WHERE ListNo = p_ListNo;
    ELSE
      UPDATE TCP_Bill_Item SET ItemCount = ItemCount - p_Count, ItemValue = ROUND(ItemCount * ItemPrice * ItemRate * 0.01, 2)
       WHERE ListNo = p_ListNo;
    END IF;
  ELSE
    INSERT INTO TCP_Bill_Item (Bill_No, TradeTime, TradeMan, ItemNo, ItemName, ItemSpell, ItemUnite, ItemType,
           TypeListNo, ItemCount, ItemPrice, ItemRate, ItemValue, ItemCost, FreePrice, ReturnVal, PrintFlag,
           RateFlag, PriceFlag, TimeFlag, TimeP1, TimeP2, TimeP3, TimeP4, ItemLift, Remarks, PackageListNo)
    SELECT Bill_No, NOW(), IFNULL(p_User, ''), ItemNo, ItemName, ItemSpell, ItemUnite, ItemType, TypeListNo,
           -p_Count, ItemPrice, ItemRate, ROUND(-p_Count * ItemPrice * ItemRate * 0.01, 2), ItemCost, FreePrice,
           ReturnVal, 0, RateFlag, PriceFlag, 0, TimeP1, TimeP2, TimeP3, TimeP4, 0,
           LEFT(CONCAT('退单:', IFNULL(p_Reason, '')), 1000), PackageListNo
      FROM TCP_Bill_Item WHERE ListNo = p_ListNo;
  END IF;
  UPDATE TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo
     SET a.SellClearCount = a.SellClearCount + p_Count
   WHERE a.SellClearFlag > 0 AND t.DListNo = v_DListNo AND a.ItemNo = v_ItemNo AND v_ItemNo <> '00000';
END //

-- ---------------------------------------------------------------------------------------------
-- Bills and their lines
-- ---------------------------------------------------------------------------------------------

-- Opens a bill on a free table; RetCode = Bill_No, or table state 1-4, or 9 when the table is unknown.
CREATE OR REPLACE PROCEDURE TCP_SaveBillMain(IN p_DListNo INT, IN p_TableNo VARCHAR(20), IN p_User VARCHAR(50),
  IN p_RunName VARCHAR(50), IN p_ManCount INT, IN p_CustomName VARCHAR(100), IN p_CustomNo VARCHAR(30),
  IN p_SubNo VARCHAR(30), IN p_FastModle INT, IN p_ServerMan VARCHAR(50), IN p_Remarks VARCHAR(500),
  IN p_SalerMan VARCHAR(50))
BEGIN
  DECLARE v_Ret VARCHAR(30);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  CALL TCPX_OpenBill(p_DListNo, p_TableNo, p_User, p_RunName, p_ManCount, p_CustomName, p_CustomNo, p_SubNo,
                     p_FastModle, p_ServerMan, p_Remarks, p_SalerMan, NULL, 1, v_Ret);
  COMMIT;
  SELECT v_Ret AS RetCode;
END //

-- Opens a booking bill (state 0) on a free table and marks it booked; RetCode as TCP_SaveBillMain.
CREATE OR REPLACE PROCEDURE TCP_SaveBillMainBook(IN p_DListNo INT, IN p_TableNo VARCHAR(20), IN p_User VARCHAR(50),
  IN p_RunName VARCHAR(50), IN p_ManCount INT, IN p_CustomName VARCHAR(100), IN p_CustomNo VARCHAR(30),
  IN p_SubNo VARCHAR(30), IN p_WillComTime DATETIME, IN p_ServerMan VARCHAR(50), IN p_Remarks VARCHAR(500),
  IN p_SalerMan VARCHAR(50))
BEGIN
  DECLARE v_Ret VARCHAR(30);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  CALL TCPX_OpenBill(p_DListNo, p_TableNo, p_User, p_RunName, p_ManCount, p_CustomName, p_CustomNo, p_SubNo,
                     0, p_ServerMan, p_Remarks, p_SalerMan, p_WillComTime, 0, v_Ret);
  COMMIT;
  SELECT v_Ret AS RetCode;
END //

-- Adds one menu item to an open bill; RetCode '1' saved, '0' sold out, NULL when bill or item is not found.
CREATE OR REPLACE PROCEDURE TCP_SaveBillItem(IN p_BillNo VARCHAR(30), IN p_ItemNo VARCHAR(30), IN p_Price DECIMAL(18,2),
  IN p_Count DECIMAL(18,3), IN p_Rate DECIMAL(9,2), IN p_State INT, IN p_User VARCHAR(50), IN p_Remarks VARCHAR(1000))
BEGIN
  DECLARE v_Ret VARCHAR(10);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  CALL TCPX_AddItem(p_BillNo, p_ItemNo, p_Price, p_Count, p_Rate, p_State, p_User, p_Remarks, v_Ret);
  COMMIT;
  SELECT v_Ret AS RetCode;
END //

-- Adds an off-menu dish (ItemNo 00000) of item type p_TypeListNo to an open bill; RetCode '1', NULL when not open.
CREATE OR REPLACE PROCEDURE TCP_SaveBillItemTemp(IN p_BillNo VARCHAR(30), IN p_Price DECIMAL(18,2), IN p_Count DECIMAL(18,3),
  IN p_Rate DECIMAL(9,2), IN p_State INT, IN p_User VARCHAR(50), IN p_TypeListNo INT, IN p_ItemName VARCHAR(100),
  IN p_ItemSpell VARCHAR(50), IN p_ItemUnite VARCHAR(20), IN p_Remarks VARCHAR(1000), IN p_Other VARCHAR(50))
BEGIN
  DECLARE v_RateVal DECIMAL(9,2) DEFAULT NULL;
  DECLARE v_Rate DECIMAL(9,2);
  DECLARE v_Ret VARCHAR(10) DEFAULT NULL;
  SELECT RateVal INTO v_RateVal FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9);
  IF v_RateVal IS NOT NULL AND p_Count IS NOT NULL AND p_Price IS NOT NULL THEN
    SET v_Rate = IFNULL(p_Rate, 100);
    IF v_Rate = 100 THEN SET v_Rate = v_RateVal; END IF;
    INSERT INTO TCP_Bill_Item (Bill_No, TradeTime, TradeMan, ItemNo, ItemName, ItemSpell, ItemUnite, ItemType,
           TypeListNo, ItemCount, ItemPrice, ItemRate, ItemValue, PrintFlag, RateFlag, PriceFlag, TimeFlag, Remarks)
    VALUES (p_BillNo, NOW(), IFNULL(p_User, ''), '00000', IFNULL(p_ItemName, ''), IFNULL(p_ItemSpell, ''),
           IFNULL(p_ItemUnite, ''), IFNULL((SELECT TypeName FROM TCP_Item_Type WHERE ListNo = p_TypeListNo), ''),
           IFNULL(p_TypeListNo, 0), p_Count, p_Price, v_Rate, ROUND(p_Count * p_Price * v_Rate * 0.01, 2),
           IFNULL(p_State, 0), 1, 1, 0, IFNULL(p_Remarks, ''));
    SET v_Ret = '1';
  END IF;
  SELECT v_Ret AS RetCode;
END //

-- Makes a saved line free (免单): price to FreePrice, price and value 0, logged in TCP_Item_Free_List.
-- A line marked free before it was saved comes in at price 0; its menu price is the one given away.
CREATE OR REPLACE PROCEDURE TCP_BillFreeItem(IN p_ListNo INT, IN p_User VARCHAR(50), IN p_Remarks VARCHAR(200))
BEGIN
  DECLARE v_Price DECIMAL(18,2) DEFAULT NULL;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT IF(i.ItemPrice <> 0, i.ItemPrice,
            IFNULL((SELECT a.ItemPrice FROM TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo
                     WHERE a.ItemNo = i.ItemNo AND t.DListNo = b.DListNo ORDER BY a.OrderFlag DESC, a.ListNo LIMIT 1), 0))
    INTO v_Price
    FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
   WHERE i.ListNo = p_ListNo AND i.FreePrice = 0 AND b.BillState IN (1, 9) FOR UPDATE;
  IF v_Price IS NOT NULL THEN
    INSERT INTO TCP_Item_Free_List (DListNo, Bill_No, TableNo, RunName, ItemNo, ItemName, ItemSpell, ItemType, ItemUnite,
           ItemPrice, ItemCount, FreeMan, FreeTime, Remarks, TradeMan, TradeTime)
    SELECT b.DListNo, b.Bill_No, b.TableNo, b.RunName, i.ItemNo, i.ItemName, i.ItemSpell, i.ItemType, i.ItemUnite,
           v_Price, i.ItemCount, IFNULL(p_User, ''), NOW(), LEFT(IFNULL(p_Remarks, ''), 200), i.TradeMan, i.TradeTime
      FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No WHERE i.ListNo = p_ListNo;
    UPDATE TCP_Bill_Item SET FreePrice = v_Price, ItemPrice = 0, ItemValue = 0 WHERE ListNo = p_ListNo;
  END IF;
  COMMIT;
END //

-- Changes count, price and remarks of an unsent line; RetCode 0 done, 1 already sent, 2 sold out, 9 no such open line.
CREATE OR REPLACE PROCEDURE TCP_BillModifyItem(IN p_ListNo INT, IN p_Count DECIMAL(18,3), IN p_Price DECIMAL(18,2),
  IN p_User VARCHAR(50), IN p_Remarks VARCHAR(1000))
BEGIN
  DECLARE v_Ret INT DEFAULT 9;
  DECLARE v_Count DECIMAL(18,3) DEFAULT NULL;
  DECLARE v_PrintFlag INT;
  DECLARE v_ItemListNo INT DEFAULT NULL;
  DECLARE v_Clear INT DEFAULT 0;
  DECLARE v_ClearCount DECIMAL(18,3) DEFAULT 0;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT i.ItemCount, i.PrintFlag,
         (SELECT a.ListNo FROM TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo
           WHERE a.ItemNo = i.ItemNo AND i.ItemNo <> '00000' AND t.DListNo = b.DListNo ORDER BY a.OrderFlag DESC, a.ListNo LIMIT 1)
    INTO v_Count, v_PrintFlag, v_ItemListNo
    FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
   WHERE i.ListNo = p_ListNo AND b.BillState IN (1, 9) FOR UPDATE;
  IF v_Count IS NOT NULL AND p_Count IS NOT NULL THEN
    SELECT SellClearFlag, SellClearCount INTO v_Clear, v_ClearCount FROM TCP_Item_List WHERE ListNo = v_ItemListNo FOR UPDATE;
    IF v_PrintFlag >= 2 THEN
      SET v_Ret = 1;
    ELSEIF v_Clear > 0 AND p_Count > v_Count AND v_ClearCount < p_Count - v_Count THEN
      SET v_Ret = 2;
    ELSE
      IF v_Clear > 0 THEN
        UPDATE TCP_Item_List SET SellClearCount = SellClearCount - (p_Count - v_Count) WHERE ListNo = v_ItemListNo;
      END IF;
      UPDATE TCP_Bill_Item SET ItemCount = p_Count, ItemPrice = IFNULL(p_Price, ItemPrice), Remarks = IFNULL(p_Remarks, ''),
             ItemValue = ROUND(ItemCount * ItemPrice * ItemRate * 0.01, 2)
       WHERE ListNo = p_ListNo;
      SET v_Ret = 0;
    END IF;
  END IF;
  COMMIT;
  SELECT v_Ret AS RetCode;
END //

-- Sends a bill's new lines to its production points (分单打印).
CREATE OR REPLACE PROCEDURE TCP_BillSendToPrint(IN p_BillNo VARCHAR(30))
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在！';
  END IF;
  START TRANSACTION;
  CALL TCPX_SendToPrint(p_BillNo);
  COMMIT;
END //

-- Applies discount scheme p_RateListNo to a bill's lines by item type (RateFlag or forced); bill rate back to 100.
CREATE OR REPLACE PROCEDURE TCP_BillSetNewRateType(IN p_BillNo VARCHAR(30), IN p_RateListNo INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9)) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  START TRANSACTION;
  UPDATE TCP_Bill_Item i JOIN TCP_Rate_List r ON r.TypeListNo = i.TypeListNo AND r.TListNo = p_RateListNo
     SET i.ItemRate = r.Rate_Val, i.ItemValue = ROUND(i.ItemCount * i.ItemPrice * r.Rate_Val * 0.01, 2)
   WHERE i.Bill_No = p_BillNo AND (i.RateFlag > 0 OR r.Rate_Flag > 0);
  UPDATE TCP_Bill_Inform SET RateVal = 100 WHERE Bill_No = p_BillNo;
  COMMIT;
END //

-- Sets the whole-bill rate: discountable lines take it, 100 resets every line.
CREATE OR REPLACE PROCEDURE TCP_BillSetNewRate(IN p_BillNo VARCHAR(30), IN p_Rate DECIMAL(9,2))
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF p_Rate IS NULL OR NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9)) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  START TRANSACTION;
  UPDATE TCP_Bill_Inform SET RateVal = p_Rate WHERE Bill_No = p_BillNo;
  UPDATE TCP_Bill_Item SET ItemRate = p_Rate, ItemValue = ROUND(ItemCount * ItemPrice * p_Rate * 0.01, 2)
   WHERE Bill_No = p_BillNo AND (RateFlag > 0 OR p_Rate = 100);
  COMMIT;
END //

-- Stops the timers of every running timed line of a bill, before checkout.
CREATE OR REPLACE PROCEDURE TCP_BillStopAllTimeItem(IN p_BillNo VARCHAR(30))
BEGIN
  DECLARE v_ListNo INT DEFAULT 0;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  each_line: LOOP
    SET v_ListNo = (SELECT MIN(ListNo) FROM TCP_Bill_Item WHERE Bill_No = p_BillNo AND TimeFlag = 1 AND ListNo > v_ListNo);
    IF v_ListNo IS NULL THEN LEAVE each_line; END IF;
    CALL TCPX_StopTime(v_ListNo, 0);
  END LOOP;
  COMMIT;
END //

-- Stops (p_Flag 0, 结束计时) or resumes (1, 恢复计时) the timer of one timed line.
CREATE OR REPLACE PROCEDURE TCP_StopTimeItem(IN p_ListNo INT, IN p_Flag INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
                  WHERE i.ListNo = p_ListNo AND b.BillState IN (1, 9) AND i.TimeFlag = IF(p_Flag = 0, 1, 2)) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '计时项目状态已改变，请刷新！';
  END IF;
  START TRANSACTION;
  CALL TCPX_StopTime(p_ListNo, IFNULL(p_Flag, 0));
  COMMIT;
END //

-- Gives a bill the member prices of the card's type (ItemPriceV1-4 per PriceVipType1-4) with p_Flag 0, takes them back with 1.
CREATE OR REPLACE PROCEDURE TCP_VIPSetBillRebate(IN p_BillNo VARCHAR(30), IN p_SubNo VARCHAR(30), IN p_Flag INT)
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_Col INT DEFAULT 0;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  SELECT b.DListNo, CASE m.VIP_Type WHEN '' THEN 0 WHEN d.PriceVipType1 THEN 1 WHEN d.PriceVipType2 THEN 2
                                    WHEN d.PriceVipType3 THEN 3 WHEN d.PriceVipType4 THEN 4 ELSE 0 END
    INTO v_DListNo, v_Col
    FROM TCP_Bill_Inform b JOIN TCP_Depart_Inform d ON d.ListNo = b.DListNo
    JOIN VIP_Item s ON s.Sub_No = p_SubNo JOIN VIP_Main m ON m.VIP_No = s.VIP_No
   WHERE b.Bill_No = p_BillNo AND b.BillState IN (1, 9);
  IF v_Col > 0 THEN
    START TRANSACTION;
    UPDATE TCP_Bill_Item i
      JOIN (SELECT a.ItemNo, a.ItemPrice,
                   CASE v_Col WHEN 1 THEN a.ItemPriceV1 WHEN 2 THEN a.ItemPriceV2 WHEN 3 THEN a.ItemPriceV3 ELSE a.ItemPriceV4 END AS VipPrice
              FROM TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo WHERE t.DListNo = v_DListNo) c
        ON c.ItemNo = i.ItemNo
       SET i.ItemPrice = IF(p_Flag = 1, c.ItemPrice, c.VipPrice),
           i.ItemValue = ROUND(i.ItemCount * IF(p_Flag = 1, c.ItemPrice, c.VipPrice) * i.ItemRate * 0.01, 2)
     WHERE i.Bill_No = p_BillNo AND i.PackageListNo = 0 AND i.TimeFlag = 0 AND c.VipPrice > 0
       AND i.ItemPrice = IF(p_Flag = 1, c.VipPrice, c.ItemPrice);
    COMMIT;
  END IF;
END //

-- ---------------------------------------------------------------------------------------------
-- Checkout and payments
-- ---------------------------------------------------------------------------------------------

-- Settles a bill: posts cash, hang, member card, five named payments, uses vouchers of pair 5 电子券, records the invoiced amount.
CREATE OR REPLACE PROCEDURE TCP_SaveReckonAll(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_Cash DECIMAL(18,2),
  IN p_CustomNo VARCHAR(30), IN p_HangVal DECIMAL(18,2), IN p_SubNo VARCHAR(30), IN p_VipVal DECIMAL(18,2),
  IN p_Type1 VARCHAR(50), IN p_Val1 DECIMAL(18,2), IN p_Type2 VARCHAR(50), IN p_Val2 DECIMAL(18,2),
  IN p_Type3 VARCHAR(50), IN p_Val3 DECIMAL(18,2), IN p_Type4 VARCHAR(50), IN p_Val4 DECIMAL(18,2),
  IN p_Type5 VARCHAR(50), IN p_Val5 DECIMAL(18,2), IN p_Remarks VARCHAR(500), IN p_Vouchers VARCHAR(500),
  IN p_InvoiceVal DECIMAL(18,2))
BEGIN
  DECLARE v_State INT DEFAULT NULL;
  DECLARE v_DListNo INT;
  DECLARE v_Chain VARCHAR(20);
  DECLARE v_User VARCHAR(50) DEFAULT IFNULL(p_User, '');
  DECLARE v_Vouchers VARCHAR(500) DEFAULT IFNULL(p_Vouchers, '');
  DECLARE v_Invoice DECIMAL(18,2) DEFAULT p_InvoiceVal;
  DECLARE v_DebtNo INT;
  DECLARE v_Name VARCHAR(100);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT BillState, DListNo, Chain_No INTO v_State, v_DListNo, v_Chain FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo FOR UPDATE;
  IF v_State IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在！';
  ELSEIF v_State = 2 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '对不起，单据已结账，不能重复结账！';
  ELSEIF v_State NOT IN (1, 9) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '对不起，单据已取消，不能继续结账！';
  END IF;
  IF IFNULL(p_Cash, 0) <> 0 THEN
    INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag)
    VALUES (p_BillNo, NOW(), v_User, '现金', p_Cash, '', 1);
  END IF;
  IF IFNULL(p_HangVal, 0) <> 0 THEN
    CALL TCPX_HangDebt(v_Chain, v_DListNo, p_CustomNo, p_HangVal, v_DebtNo, v_Name);
    INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag, HListNo)
    VALUES (p_BillNo, NOW(), v_User, '挂账', p_HangVal,
            LEFT(CONCAT('挂账:', p_CustomNo, '|', v_Name, IF(IFNULL(p_Remarks, '') = '', '', CONCAT(',', p_Remarks))), 500), 1, v_DebtNo);
    UPDATE TCP_Bill_Inform SET CustomNo = p_CustomNo WHERE Bill_No = p_BillNo;
  END IF;
  IF IFNULL(p_VipVal, 0) <> 0 THEN
    CALL TCPX_VipPay(p_SubNo, p_VipVal, v_Name);
    INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag, Sub_No)
    VALUES (p_BillNo, NOW(), v_User, '会员卡', p_VipVal, CONCAT('会员:', p_SubNo, '|', v_Name), 1, p_SubNo);
    UPDATE TCP_Bill_Inform SET Sub_No = p_SubNo WHERE Bill_No = p_BillNo;
  END IF;
  INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag)
  SELECT p_BillNo, NOW(), v_User, t, v, IF(n = 5 AND t = '电子券', CONCAT('电子券:', v_Vouchers), ''), 1
    FROM (SELECT 1 AS n, p_Type1 AS t, p_Val1 AS v UNION ALL SELECT 2, p_Type2, p_Val2 UNION ALL SELECT 3, p_Type3, p_Val3
          UNION ALL SELECT 4, p_Type4, p_Val4 UNION ALL SELECT 5, p_Type5, p_Val5) x
   WHERE IFNULL(t, '') <> '' AND IFNULL(v, 0) <> 0 ORDER BY n;
  IF p_Type5 = '电子券' AND v_Vouchers <> '' THEN
    UPDATE TR_Vouchers_Item SET Item_State = 2 WHERE Item_State = 1 AND FIND_IN_SET(ListNo, REPLACE(v_Vouchers, ' ', '')) > 0;
  END IF;
  CALL TCPX_CloseBill(p_BillNo, v_User, 2, NULL, v_Invoice);
  COMMIT;
END //

-- Suspends an open bill (暂挂, state 9) at the amount to collect and frees its table.
CREATE OR REPLACE PROCEDURE TCP_SaveReckonNotAll(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_FactValue DECIMAL(18,2))
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9) FOR UPDATE) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  CALL TCPX_CloseBill(p_BillNo, p_User, 9, p_FactValue, NULL);
  COMMIT;
END //

-- Settles a bill by charging a room in house (or the order's master account, p_BListNo 0) in TR_Consume_List.
CREATE OR REPLACE PROCEDURE TCP_SaveReckonRoom(IN p_BillNo VARCHAR(30), IN p_TableNo VARCHAR(20), IN p_User VARCHAR(50),
  IN p_OrderNo VARCHAR(30), IN p_RoomNo VARCHAR(20), IN p_Val DECIMAL(18,2), IN p_BListNo INT)
BEGIN
  DECLARE v_State INT DEFAULT NULL;
  DECLARE v_Chain VARCHAR(20);
  DECLARE v_Depart VARCHAR(50);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT b.BillState, b.Chain_No, IFNULL(d.DepartName, '') INTO v_State, v_Chain, v_Depart
    FROM TCP_Bill_Inform b LEFT JOIN TCP_Depart_Inform d ON d.ListNo = b.DListNo WHERE b.Bill_No = p_BillNo FOR UPDATE;
  IF v_State IS NULL OR v_State NOT IN (1, 9) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  IF NOT EXISTS (SELECT 1 FROM TR_Order_Inform o WHERE o.Order_No = p_OrderNo AND o.Order_State IN (0, 1) AND o.Chain_No = v_Chain
                    AND (IFNULL(p_BListNo, 0) = 0 OR EXISTS (SELECT 1 FROM TR_Order_Room_List r WHERE r.ListNo = p_BListNo
                                                             AND r.Order_No = o.Order_No AND r.Room_BillState = 2))) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '房账不存在或房间已退房！';
  END IF;
  INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag)
  VALUES (p_BillNo, NOW(), IFNULL(p_User, ''), '客房签单', p_Val, CONCAT('房号:', IFNULL(p_RoomNo, ''), ',单号:', p_OrderNo), 1);
  INSERT INTO TR_Consume_List (BListNo, Order_No, Item_Value, PayFor_Value, Bill_No, TradeTime, TradeMan, Remarks)
  VALUES (IFNULL(p_BListNo, 0), p_OrderNo, p_Val, 0, p_BillNo, NOW(), IFNULL(p_User, ''),
          LEFT(CONCAT(v_Depart, '消费,台号:', IFNULL(p_TableNo, '')), 200));
  CALL TCPX_CloseBill(p_BillNo, p_User, 2, NULL, 0);
  COMMIT;
END //

-- Charges a part payment of an open bill to a hang-account customer (挂账 deposit).
CREATE OR REPLACE PROCEDURE TCP_SaveReckonPayForHang(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_CustomNo VARCHAR(30),
  IN p_Val DECIMAL(18,2), IN p_Remarks VARCHAR(500))
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_Chain VARCHAR(20);
  DECLARE v_DebtNo INT;
  DECLARE v_Name VARCHAR(100);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT DListNo, Chain_No INTO v_DListNo, v_Chain FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9) FOR UPDATE;
  IF v_DListNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据状态不允许增加付款项目！';
  END IF;
  CALL TCPX_HangDebt(v_Chain, v_DListNo, p_CustomNo, p_Val, v_DebtNo, v_Name);
  INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag, HListNo)
  VALUES (p_BillNo, NOW(), IFNULL(p_User, ''), '挂账', p_Val, IFNULL(p_Remarks, ''), 0, v_DebtNo);
  COMMIT;
END //

-- Takes a member-card deposit for a booking (p_Type 1, p_No its ListNo) or an open bill (0, p_No its Bill_No).
CREATE OR REPLACE PROCEDURE TCP_SaveBillBookPayFor(IN p_Type INT, IN p_No VARCHAR(30), IN p_User VARCHAR(50), IN p_SubNo VARCHAR(30),
  IN p_Val DECIMAL(18,2), IN p_Remarks VARCHAR(500), IN p_DListNo INT)
BEGIN
  DECLARE v_Name VARCHAR(50);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  IF p_Type = 1 THEN
    IF NOT EXISTS (SELECT 1 FROM TCP_Book_Bill WHERE ListNo = p_No AND BillState IN (0, 1)) THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '预订单不存在或已完成！';
    END IF;
  ELSEIF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_No AND BillState IN (1, 9)) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据状态不允许增加付款项目！';
  END IF;
  CALL TCPX_VipPay(p_SubNo, p_Val, v_Name);
  IF p_Type = 1 THEN
    INSERT INTO TCP_Book_PayFor (BListNo, TradeTime, TradeMan, PayForType, PayForVal, Remarks, PUListNo)
    VALUES (p_No, NOW(), IFNULL(p_User, ''), '会员卡', p_Val, IFNULL(p_Remarks, ''), 0);
  ELSE
    INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag, Sub_No)
    VALUES (p_No, NOW(), IFNULL(p_User, ''), '会员卡', p_Val, IFNULL(p_Remarks, ''), 0, p_SubNo);
  END IF;
  COMMIT;
END //

-- ---------------------------------------------------------------------------------------------
-- Returns, set meals, tables
-- ---------------------------------------------------------------------------------------------

-- Clears the table of an empty bill (清台): bill cancelled (3), table freed; refused with lines or payments.
CREATE OR REPLACE PROCEDURE TCP_BillCancelDo(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50))
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_TableNo VARCHAR(20);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT DListNo, TableNo INTO v_DListNo, v_TableNo FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9) FOR UPDATE;
  IF v_DListNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  IF EXISTS (SELECT 1 FROM TCP_Bill_Item WHERE Bill_No = p_BillNo)
     OR EXISTS (SELECT 1 FROM TCP_Bill_PayFor WHERE Bill_No = p_BillNo AND PayForVal <> 0) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '该账单存在点单或押金，无法清台！';
  END IF;
  UPDATE TCP_Bill_Inform SET BillState = 3, ReckonTime = NOW(), ReckonMan = IFNULL(p_User, '') WHERE Bill_No = p_BillNo;
  CALL TCPX_FreeTable(v_DListNo, v_TableNo);
  COMMIT;
END //

-- Returns part of one line (退菜); p_DelTyp 1 for a line already sent to the kitchen.
CREATE OR REPLACE PROCEDURE TCP_BillDeleteItem(IN p_ListNo INT, IN p_DelTyp INT, IN p_Count DECIMAL(18,3), IN p_User VARCHAR(50),
  IN p_Reason VARCHAR(200))
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  CALL TCPX_DeleteItem(p_ListNo, p_DelTyp, p_Count, p_User, p_Reason);
  COMMIT;
END //

-- Returns everything still ordered on a bill (整桌退单), each item up to what earlier returns left.
CREATE OR REPLACE PROCEDURE TCP_BillCancelAllItem(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_Reason VARCHAR(200))
BEGIN
  DECLARE v_ListNo INT DEFAULT 0;
  DECLARE v_Count DECIMAL(18,3);
  DECLARE v_Left DECIMAL(18,3);
  DECLARE v_PrintFlag INT;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9) FOR UPDATE) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  each_line: LOOP
    SET v_ListNo = (SELECT MIN(ListNo) FROM TCP_Bill_Item WHERE Bill_No = p_BillNo AND ItemCount > 0 AND ListNo > v_ListNo);
    IF v_ListNo IS NULL THEN LEAVE each_line; END IF;
    SELECT i.ItemCount, i.PrintFlag,
           (SELECT SUM(e.ItemCount) FROM TCP_Bill_Item e WHERE e.Bill_No = i.Bill_No AND e.ItemNo = i.ItemNo AND e.ItemName = i.ItemName)
      INTO v_Count, v_PrintFlag, v_Left FROM TCP_Bill_Item i WHERE i.ListNo = v_ListNo;
    IF LEAST(v_Count, v_Left) > 0 THEN
      CALL TCPX_DeleteItem(v_ListNo, IF(v_PrintFlag > 1, 1, 0), LEAST(v_Count, v_Left), p_User, p_Reason);
    END IF;
  END LOOP;
  COMMIT;
END //

-- Orders p_Count of a set meal: a line per chosen part, main part first, all with PackageListNo = the first line.
CREATE OR REPLACE PROCEDURE TCP_SaveBillPackage(IN p_BillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_PListNo INT, IN p_State INT,
  IN p_Count DECIMAL(18,3))
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_RateVal DECIMAL(9,2);
  DECLARE v_First INT DEFAULT NULL;
  DECLARE v_Anchor INT;
  DECLARE v_Step INT DEFAULT 1;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT DListNo, RateVal INTO v_DListNo, v_RateVal FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState IN (1, 9) FOR UPDATE;
  IF v_DListNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或已结账！';
  END IF;
  SELECT MIN(c.ListNo) INTO v_First FROM TCP_Package_List c JOIN TCP_Package p ON p.ListNo = c.PListNo
   WHERE c.PListNo = p_PListNo AND c.TempFlag = 0 AND p.DListNo = v_DListNo
     AND c.IsMainItem = (SELECT MAX(IsMainItem) FROM TCP_Package_List WHERE PListNo = p_PListNo AND TempFlag = 0);
  IF v_First IS NULL OR IFNULL(p_Count, 0) <= 0 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '套餐不存在！';
  END IF;
  IF EXISTS (SELECT 1 FROM TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo
               JOIN (SELECT ItemNo, SUM(ItemCount) AS n FROM TCP_Package_List WHERE PListNo = p_PListNo AND TempFlag = 0 GROUP BY ItemNo) c
                 ON c.ItemNo = a.ItemNo
              WHERE t.DListNo = v_DListNo AND a.SellClearFlag > 0 AND a.SellClearCount < c.n * p_Count) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '套餐项目已沽清，不能继续点单！';
  END IF;
  UPDATE TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo
    JOIN (SELECT ItemNo, SUM(ItemCount) AS n FROM TCP_Package_List WHERE PListNo = p_PListNo AND TempFlag = 0 GROUP BY ItemNo) c
      ON c.ItemNo = a.ItemNo
     SET a.SellClearCount = a.SellClearCount - c.n * p_Count
   WHERE t.DListNo = v_DListNo AND a.SellClearFlag > 0;
  -- the first line goes in alone, to learn its ListNo; the other parts then point at it
  SET v_Anchor = 0;
  WHILE v_Step <= 2 DO
    INSERT INTO TCP_Bill_Item (Bill_No, TradeTime, TradeMan, ItemNo, ItemName, ItemSpell, ItemUnite, ItemType, TypeListNo,
           ItemCount, ItemPrice, ItemRate, ItemValue, ItemCost, ReturnVal, PrintFlag, RateFlag, PriceFlag, TimeFlag, Remarks,
           PackageListNo)
    SELECT p_BillNo, NOW(), IFNULL(p_User, ''), c.ItemNo, c.ItemName, c.ItemSpell, c.ItemUnite, c.TypeName, c.TypeListNo,
           c.ItemCount * p_Count, c.ItemPrice, IF(c.RateFlag > 0, v_RateVal, 100),
           ROUND(c.ItemCount * p_Count * c.ItemPrice * IF(c.RateFlag > 0, v_RateVal, 100) * 0.01, 2),
           IFNULL(a.ItemCost, 0), IFNULL(a.ReturnVal, 0), IFNULL(p_State, 0), c.RateFlag, 0, 0, c.Remarks, v_Anchor
      FROM TCP_Package_List c
      LEFT JOIN (SELECT x.ItemNo, MAX(x.ItemCost) AS ItemCost, MAX(x.ReturnVal) AS ReturnVal FROM TCP_Item_List x
                   JOIN TCP_Item_Type y ON x.TypeListNo = y.ListNo WHERE y.DListNo = v_DListNo GROUP BY x.ItemNo) a
             ON a.ItemNo = c.ItemNo
     WHERE c.PListNo = p_PListNo AND c.TempFlag = 0 AND (c.ListNo = v_First) = (v_Step = 1)
     ORDER BY c.ListNo;
    IF v_Step = 1 THEN
      SET v_Anchor = LAST_INSERT_ID();
      UPDATE TCP_Bill_Item SET PackageListNo = v_Anchor WHERE ListNo = v_Anchor;
    END IF;
    SET v_Step = v_Step + 1;
  END WHILE;
  COMMIT;
END //

-- Seats (p_Action 1, 接待) a booking bill as an open bill, or cancels it (2) and frees the table.
CREATE OR REPLACE PROCEDURE TCP_SaveBookBillDo(IN p_BillNo VARCHAR(30), IN p_Action INT, IN p_User VARCHAR(50), IN p_RunName VARCHAR(50))
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_TableNo VARCHAR(20);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT DListNo, TableNo INTO v_DListNo, v_TableNo FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo AND BillState = 0 FOR UPDATE;
  IF v_DListNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '预订单已接待或已取消！';
  END IF;
  IF p_Action = 1 THEN
    UPDATE TCP_Bill_Inform SET BillState = 1, TradeTime = NOW(), TradeMan = IFNULL(p_User, ''),
           RunName = IF(IFNULL(p_RunName, '') = '', RunName, p_RunName)
     WHERE Bill_No = p_BillNo;
    UPDATE TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo SET a.TableState = 1
     WHERE a.TableNo = v_TableNo AND b.DListNo = v_DListNo;
  ELSEIF p_Action = 2 THEN
    IF EXISTS (SELECT 1 FROM TCP_Bill_Item WHERE Bill_No = p_BillNo AND ItemValue <> 0)
       OR EXISTS (SELECT 1 FROM TCP_Bill_PayFor WHERE Bill_No = p_BillNo AND PayForVal <> 0) THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '该单据存在账目信息，不能取消！';
    END IF;
    UPDATE TCP_Bill_Inform SET BillState = 3, ReckonTime = NOW(), ReckonMan = IFNULL(p_User, '') WHERE Bill_No = p_BillNo;
    CALL TCPX_FreeTable(v_DListNo, v_TableNo);
  END IF;
  COMMIT;
END //

-- Sets the state of a table of the department.
CREATE OR REPLACE PROCEDURE TCP_TableSetState(IN p_TableNo VARCHAR(20), IN p_DListNo INT, IN p_State INT)
BEGIN
  UPDATE TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
     SET a.TableState = IFNULL(p_State, 0)
   WHERE a.TableNo = p_TableNo AND b.DListNo = p_DListNo;
END //

-- Puts tables in step with their bills: open bill -> 1, booking bill only -> 3; repair, dirty and bill-less tables stay.
CREATE OR REPLACE PROCEDURE TCP_TableStateErrorDo(IN p_DListNo INT)
BEGIN
  UPDATE TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
    JOIN (SELECT TableNo, MAX(BillState = 1) AS HasOpen FROM TCP_Bill_Inform
           WHERE DListNo = p_DListNo AND BillState IN (0, 1) GROUP BY TableNo) e ON e.TableNo = a.TableNo
     SET a.TableState = IF(e.HasOpen = 1, 1, 3)
   WHERE b.DListNo = p_DListNo AND a.TableState NOT IN (2, 4) AND a.TableState <> IF(e.HasOpen = 1, 1, 3);
END //

-- Moves an open bill to a free table (p_Bill2 empty, 换台) or merges it into the open bill on the other table (并台).
CREATE OR REPLACE PROCEDURE TCP_TableToTableDo(IN p_DListNo INT, IN p_Table1 VARCHAR(20), IN p_Table2 VARCHAR(20),
  IN p_Bill1 VARCHAR(30), IN p_Bill2 VARCHAR(30), IN p_User VARCHAR(50), IN p_Type INT)
BEGIN
  DECLARE v_T2ListNo INT DEFAULT NULL;
  DECLARE v_T2State INT;
  DECLARE v_T2Name VARCHAR(50);
  DECLARE v_Man INT DEFAULT NULL;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_Bill1 AND DListNo = p_DListNo AND TableNo = p_Table1
                    AND BillState = 1 FOR UPDATE) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '原桌台没有未结账单据！';
  END IF;
  SELECT a.ListNo, a.TableState, a.TableName INTO v_T2ListNo, v_T2State, v_T2Name
    FROM TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
   WHERE a.TableNo = p_Table2 AND b.DListNo = p_DListNo ORDER BY a.ListNo LIMIT 1 FOR UPDATE;
  IF v_T2ListNo IS NULL OR p_Table1 = p_Table2 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '目标桌台不存在！';
  END IF;
  IF IFNULL(p_Bill2, '') <> '' THEN
    SELECT ManCount INTO v_Man FROM TCP_Bill_Inform
     WHERE Bill_No = p_Bill2 AND Bill_No <> p_Bill1 AND DListNo = p_DListNo AND TableNo = p_Table2 AND BillState = 1 FOR UPDATE;
    IF v_Man IS NULL THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '目标桌台没有未结账单据！';
    END IF;
    UPDATE TCP_Bill_Item SET Bill_No = p_Bill2 WHERE Bill_No = p_Bill1;
    UPDATE TCP_Bill_PayFor SET Bill_No = p_Bill2 WHERE Bill_No = p_Bill1;
    UPDATE TCP_Item_Delete_List SET Bill_No = p_Bill2, TableNo = p_Table2 WHERE Bill_No = p_Bill1;
    UPDATE TCP_Item_Free_List SET Bill_No = p_Bill2, TableNo = p_Table2 WHERE Bill_No = p_Bill1;
    UPDATE TCP_Product_Print_List SET Bill_No = p_Bill2, TableNo = p_Table2 WHERE Bill_No = p_Bill1;
    UPDATE TCP_Bill_Inform b2 JOIN TCP_Bill_Inform b1 ON b1.Bill_No = p_Bill1
       SET b2.ManCount = b2.ManCount + b1.ManCount WHERE b2.Bill_No = p_Bill2;
    UPDATE TCP_Bill_Inform SET BillState = 3, ReckonTime = NOW(), ReckonMan = IFNULL(p_User, ''),
           Remarks = LEFT(CONCAT(Remarks, IF(Remarks = '', '', ','), '并台:', p_Bill2), 500)
     WHERE Bill_No = p_Bill1;
  ELSE
    IF v_T2State <> 0 THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '目标桌台非空闲，不能换台！';
    END IF;
    UPDATE TCP_Bill_Inform SET TableNo = p_Table2, TableName = v_T2Name WHERE Bill_No = p_Bill1;
    UPDATE TCP_Product_Print_List SET TableNo = p_Table2 WHERE Bill_No = p_Bill1 AND PrintState = 0;
    UPDATE TCP_Table_Inform SET TableState = 1 WHERE ListNo = v_T2ListNo;
  END IF;
  CALL TCPX_FreeTable(p_DListNo, p_Table1);
  COMMIT;
END //

-- Sends a whole-table note (p_ListNo 0) or a hurry note for line p_ListNo to the department's note printers.
CREATE OR REPLACE PROCEDURE TCP_PrintAllBillComm(IN p_BillNo VARCHAR(30), IN p_ListNo INT, IN p_User VARCHAR(50), IN p_Msg VARCHAR(500))
BEGIN
  IF IFNULL(p_ListNo, 0) > 0 THEN
    IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Item WHERE ListNo = p_ListNo) THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '点单项目不存在！';
    END IF;
    INSERT INTO TCP_All_Item_List (AListNo, TradeTime, TradeMan, PrintState, Bill_No, TableNo, Remarks, ItemNo, ItemName,
           ItemUnite, ItemCount)
    SELECT p.ListNo, NOW(), IFNULL(p_User, ''), 0, b.Bill_No, b.TableNo, IFNULL(p_Msg, ''), i.ItemNo, i.ItemName,
           i.ItemUnite, i.ItemCount
      FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No
      JOIN TCP_All_Printer p ON p.DListNo = b.DListNo AND p.PrinterType = 1
     WHERE i.ListNo = p_ListNo;
  ELSE
    IF NOT EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo) THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在！';
    END IF;
    INSERT INTO TCP_All_Item_List (AListNo, TradeTime, TradeMan, PrintState, Bill_No, TableNo, Remarks)
    SELECT p.ListNo, NOW(), IFNULL(p_User, ''), 0, b.Bill_No, b.TableNo, IFNULL(p_Msg, '')
      FROM TCP_Bill_Inform b JOIN TCP_All_Printer p ON p.DListNo = b.DListNo AND p.PrinterType = 0
     WHERE b.Bill_No = p_BillNo;
  END IF;
END //

-- ---------------------------------------------------------------------------------------------
-- Bookings (TCP_Book_Bill)
-- ---------------------------------------------------------------------------------------------

-- Marks the main-account table of a booking: row p_TableListNo, or with 0 the current one else the first.
CREATE OR REPLACE PROCEDURE TCP_BookTableRefreshMain(IN p_BListNo INT, IN p_TableListNo INT)
BEGIN
  DECLARE v_Main INT;
  IF IFNULL(p_TableListNo, 0) > 0 THEN
    SET v_Main = p_TableListNo;
  ELSE
    SET v_Main = (SELECT ListNo FROM TCP_Book_Table WHERE BListNo = p_BListNo ORDER BY MainFlag > 0 DESC, ListNo LIMIT 1);
  END IF;
  UPDATE TCP_Book_Table SET MainFlag = IF(ListNo = v_Main, 1, 0) WHERE BListNo = p_BListNo;
END //

-- Receives a booking: a bill per booked table, dishes and deposits (moved out of the booking) on the main one; booking done.
CREATE OR REPLACE PROCEDURE TCP_BookSetOkDoWith(IN p_BListNo INT, IN p_User VARCHAR(50))
BEGIN
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_Runs VARCHAR(50);
  DECLARE v_Name VARCHAR(100);
  DECLARE v_Count INT;
  DECLARE v_Sale VARCHAR(50);
  DECLARE v_Main INT;
  DECLARE v_Row INT DEFAULT 0;
  DECLARE v_TableNo VARCHAR(20);
  DECLARE v_Num INT;
  DECLARE v_Ret VARCHAR(30);
  DECLARE v_MainBill VARCHAR(30) DEFAULT NULL;
  DECLARE v_Msg VARCHAR(200);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT DListNo, BillRuns, CustomName, CustomCount, SaleMan INTO v_DListNo, v_Runs, v_Name, v_Count, v_Sale
    FROM TCP_Book_Bill WHERE ListNo = p_BListNo AND BillState = 0 FOR UPDATE;
  IF v_DListNo IS NULL THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '预订单已接待完成或已取消！';
  END IF;
  SET v_Main = (SELECT ListNo FROM TCP_Book_Table WHERE BListNo = p_BListNo ORDER BY MainFlag > 0 DESC, ListNo LIMIT 1);
  IF v_Main IS NULL AND (EXISTS (SELECT 1 FROM TCP_Book_Item WHERE BListNo = p_BListNo)
                         OR EXISTS (SELECT 1 FROM TCP_Book_PayFor WHERE BListNo = p_BListNo AND PayForVal <> 0)) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '请先设置主账台号！';
  END IF;
  each_table: LOOP
    SET v_Row = (SELECT MIN(ListNo) FROM TCP_Book_Table WHERE BListNo = p_BListNo AND ListNo > v_Row);
    IF v_Row IS NULL THEN LEAVE each_table; END IF;
    SELECT TableNo, TableNum INTO v_TableNo, v_Num FROM TCP_Book_Table WHERE ListNo = v_Row;
    CALL TCPX_OpenBill(v_DListNo, v_TableNo, p_User, v_Runs, IF(v_Row = v_Main AND v_Count > 0, v_Count, v_Num), v_Name,
                       '', '', 0, '', CONCAT('预订单:', p_BListNo), v_Sale, NULL, 1, v_Ret);
    IF CHAR_LENGTH(v_Ret) <= 10 THEN
      SET v_Msg = CONCAT('台号 ', v_TableNo, ' 非空闲状态，无法接待！');
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = v_Msg;
    END IF;
    IF v_Row = v_Main THEN SET v_MainBill = v_Ret; END IF;
  END LOOP;
  IF v_MainBill IS NOT NULL THEN
    INSERT INTO TCP_Bill_Item (Bill_No, TradeTime, TradeMan, ItemNo, ItemName, ItemSpell, ItemUnite, ItemType, TypeListNo,
           ItemCount, ItemPrice, ItemRate, ItemValue, ItemCost, ReturnVal, PrintFlag, RateFlag, PriceFlag, TimeFlag,
           TimeP1, TimeP2, TimeP3, TimeP4, ItemLift, Remarks, PackageListNo)
    SELECT v_MainBill, NOW(), IFNULL(p_User, ''), k.ItemNo, k.ItemName, k.ItemSpell, k.ItemUnite, k.ItemType, k.TypeListNo,
           k.ItemCount, k.ItemPrice, k.ItemRate, ROUND(k.ItemCount * k.ItemPrice * k.ItemRate * 0.01, 2),
           IFNULL(a.ItemCost, 0), IFNULL(a.ReturnVal, 0), 0, IFNULL(a.RateFlag, 1), IFNULL(a.PriceFlag, 0),
           IF(a.TimeFlag > 0, 1, 0), IFNULL(a.TimeP1, 0), IFNULL(a.TimeP2, 0), IFNULL(a.TimeP3, 0), IFNULL(a.TimeP4, 0),
           IF(a.ItemLift > 0, 1, 0), k.Remarks, 0
      FROM TCP_Book_Item k
      LEFT JOIN (SELECT x.* FROM TCP_Item_List x JOIN TCP_Item_Type y ON x.TypeListNo = y.ListNo WHERE y.DListNo = v_DListNo) a
             ON a.ItemNo = k.ItemNo
     WHERE k.BListNo = p_BListNo ORDER BY k.ListNo;
    INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag)
    SELECT v_MainBill, NOW(), IFNULL(p_User, ''), PayForType, PayForVal, Remarks, 0
      FROM TCP_Book_PayFor WHERE BListNo = p_BListNo AND PayForVal <> 0 ORDER BY ListNo;
    INSERT INTO TCP_Book_PayFor (BListNo, TradeTime, TradeMan, PayForType, PayForVal, Remarks, PUListNo)
    SELECT p_BListNo, NOW(), IFNULL(p_User, ''), PayForType, -SUM(PayForVal), CONCAT('转入单号:', v_MainBill), 0
      FROM TCP_Book_PayFor WHERE BListNo = p_BListNo GROUP BY PayForType HAVING SUM(PayForVal) <> 0;
  END IF;
  UPDATE TCP_Book_Bill SET BillState = 2, DoWithDate = NOW(), DoWithMan = IFNULL(p_User, '') WHERE ListNo = p_BListNo;
  COMMIT;
END //

-- ---------------------------------------------------------------------------------------------
-- Reopen, hand-over, hotel side, WeChat
-- ---------------------------------------------------------------------------------------------

-- Reopens a settled, not handed-over bill on its free table (结账返单): checkout payments reversed, scan pay kept as deposit.
CREATE OR REPLACE PROCEDURE TCP_ReckonBackDo(IN p_BillNo VARCHAR(30), IN p_TableNo VARCHAR(20), IN p_Remarks VARCHAR(200),
  IN p_User VARCHAR(50))
BEGIN
  DECLARE v_State INT DEFAULT NULL;
  DECLARE v_PUListNo INT;
  DECLARE v_DListNo INT;
  DECLARE v_TableNo VARCHAR(20);
  DECLARE v_TListNo INT DEFAULT NULL;
  DECLARE v_TState INT;
  DECLARE v_TName VARCHAR(50);
  DECLARE v_Msg VARCHAR(200);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT BillState, IFNULL(PUListNo, 0), DListNo, IF(IFNULL(p_TableNo, '') = '', TableNo, p_TableNo)
    INTO v_State, v_PUListNo, v_DListNo, v_TableNo FROM TCP_Bill_Inform WHERE Bill_No = p_BillNo FOR UPDATE;
  IF v_State IS NULL OR v_State <> 2 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '单据不存在或未结账，不能返单！';
  END IF;
  IF v_PUListNo > 0 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '该单据已交班交款，不能继续返单！';
  END IF;
  SELECT a.ListNo, a.TableState, a.TableName INTO v_TListNo, v_TState, v_TName
    FROM TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
   WHERE a.TableNo = v_TableNo AND b.DListNo = v_DListNo ORDER BY a.ListNo LIMIT 1 FOR UPDATE;
  IF v_TListNo IS NULL OR v_TState <> 0
     OR EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE DListNo = v_DListNo AND TableNo = v_TableNo AND BillState IN (0, 1)) THEN
    SET v_Msg = CONCAT('台号 ', v_TableNo, ' 被占用，不能继续返单！');
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = v_Msg;
  END IF;
  IF EXISTS (SELECT 1 FROM TR_Consume_List WHERE Bill_No = p_BillNo AND Item_Value > 0) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '客房签单未撤销，不能返单！';
  END IF;
  UPDATE TR_Custom_Inform c
    JOIN (SELECT d.CustomListNo, SUM(d.ScoreValue) AS s FROM TR_Custom_Dubt_List d
            JOIN TCP_Bill_PayFor f ON f.HListNo = d.ListNo
           WHERE f.Bill_No = p_BillNo AND f.ReckonFlag = 1 AND f.PayForType = '挂账' GROUP BY d.CustomListNo) x
      ON x.CustomListNo = c.ListNo
     SET c.HangSumAll = c.HangSumAll - x.s;
  DELETE d FROM TR_Custom_Dubt_List d JOIN TCP_Bill_PayFor f ON f.HListNo = d.ListNo
   WHERE f.Bill_No = p_BillNo AND f.ReckonFlag = 1 AND f.PayForType = '挂账';
  UPDATE VIP_Main m
    JOIN (SELECT i.VIP_No, SUM(f.PayForVal) AS s FROM TCP_Bill_PayFor f JOIN VIP_Item i ON i.Sub_No = f.Sub_No
           WHERE f.Bill_No = p_BillNo AND f.ReckonFlag = 1 AND f.PayForType = '会员卡' GROUP BY i.VIP_No) x
      ON x.VIP_No = m.VIP_No
     SET m.VIP_LiftSum = m.VIP_LiftSum + x.s;
  UPDATE TR_Vouchers_Item v JOIN TCP_Bill_PayFor f
      ON f.Bill_No = p_BillNo AND f.ReckonFlag = 1 AND f.PayForType = '电子券' AND FIND_IN_SET(v.ListNo, SUBSTRING(f.Remarks, 5)) > 0
     SET v.Item_State = 1
   WHERE v.Item_State = 2;
  UPDATE TCP_Bill_PayFor SET ReckonFlag = 0 WHERE Bill_No = p_BillNo AND ReckonFlag = 1 AND PayForType = '扫码支付';
  DELETE FROM TCP_Bill_PayFor WHERE Bill_No = p_BillNo AND ReckonFlag = 1;
  UPDATE TCP_Bill_Inform
     SET BillState = 1, ReckonTime = NULL, ReckonMan = '', FactValue = 0, AllBillRate = 0, InvoiceVal = 0, PrintTemp = '',
         TableNo = v_TableNo, TableName = v_TName,
         Remarks = LEFT(CONCAT(Remarks, IF(Remarks = '', '', ','), '返单:', IFNULL(p_Remarks, ''), '|', IFNULL(p_User, '')), 500)
   WHERE Bill_No = p_BillNo;
  UPDATE TCP_Table_Inform SET TableState = 1 WHERE ListNo = v_TListNo;
  COMMIT;
END //

-- Records a hand-over (交款) and stamps the department's settled bills, booking deposits and hang debts up to p_End.
CREATE OR REPLACE PROCEDURE TCP_SavePayUpList(IN p_DListNo INT, IN p_User VARCHAR(50), IN p_Start DATETIME, IN p_End DATETIME,
  IN p_Cash DECIMAL(18,2), IN p_Credit DECIMAL(18,2), IN p_VIP DECIMAL(18,2), IN p_Hang DECIMAL(18,2),
  IN p_Ticket DECIMAL(18,2), IN p_AliPay DECIMAL(18,2), IN p_WeiXin DECIMAL(18,2), IN p_BarCode DECIMAL(18,2),
  IN p_Other DECIMAL(18,2), IN p_Remarks VARCHAR(500))
BEGIN
  DECLARE v_ListNo INT;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF p_End IS NULL OR NOT EXISTS (SELECT 1 FROM TCP_Depart_Inform WHERE ListNo = p_DListNo) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '交款信息不完整！';
  END IF;
  START TRANSACTION;
  INSERT INTO TCP_PayUp_List (DListNo, TradeTime, TradeMan, StartTime, EndTime, PayUp_Cash, PayUp_Credit, PayUp_VIP, PayUp_Hang,
         PayUp_Ticket, PayUp_AliPay, PayUp_WeiXin, PayUp_BarCode, PayUp_Other, PayUp_Sum, Remarks, CheckFlag)
  VALUES (p_DListNo, NOW(), IFNULL(p_User, ''), p_Start, p_End, IFNULL(p_Cash, 0), IFNULL(p_Credit, 0), IFNULL(p_VIP, 0),
         IFNULL(p_Hang, 0), IFNULL(p_Ticket, 0), IFNULL(p_AliPay, 0), IFNULL(p_WeiXin, 0), IFNULL(p_BarCode, 0),
         IFNULL(p_Other, 0),
         IFNULL(p_Cash, 0) + IFNULL(p_Credit, 0) + IFNULL(p_VIP, 0) + IFNULL(p_Hang, 0) + IFNULL(p_Ticket, 0)
           + IFNULL(p_AliPay, 0) + IFNULL(p_WeiXin, 0) + IFNULL(p_BarCode, 0) + IFNULL(p_Other, 0),
         IFNULL(p_Remarks, ''), 0);
  SET v_ListNo = LAST_INSERT_ID();
  UPDATE TCP_Bill_Inform SET PUListNo = v_ListNo
   WHERE DListNo = p_DListNo AND BillState = 2 AND IFNULL(PUListNo, 0) = 0 AND ReckonTime <= p_End;
  UPDATE TCP_Book_PayFor f JOIN TCP_Book_Bill k ON k.ListNo = f.BListNo SET f.PUListNo = v_ListNo
   WHERE k.DListNo = p_DListNo AND IFNULL(f.PUListNo, 0) = 0 AND f.TradeTime <= p_End;
  UPDATE TR_Custom_Dubt_List d JOIN TR_Custom_Inform c ON c.ListNo = d.CustomListNo
    JOIN TCP_Depart_Inform p ON p.ListNo = p_DListNo AND p.DepartName = d.DepartName AND p.Chain_No = c.Chain_No
     SET d.PayUpListNo = v_ListNo
   WHERE d.PayUpListNo = 0 AND d.TradeTime <= p_End;
  COMMIT;
END //

-- Deletes a hand-over and releases everything it stamped.
CREATE OR REPLACE PROCEDURE TCP_DeletePayUpList(IN p_ListNo INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF IFNULL(p_ListNo, 0) <= 0 OR NOT EXISTS (SELECT 1 FROM TCP_PayUp_List WHERE ListNo = p_ListNo) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '交款记录不存在！';
  END IF;
  START TRANSACTION;
  UPDATE TCP_Bill_Inform SET PUListNo = 0 WHERE PUListNo = p_ListNo;
  UPDATE TCP_Book_PayFor SET PUListNo = 0 WHERE PUListNo = p_ListNo;
  UPDATE TR_Custom_Dubt_List SET PayUpListNo = 0 WHERE PayUpListNo = p_ListNo;
  DELETE FROM TCP_PayUp_List WHERE ListNo = p_ListNo;
  COMMIT;
END //

-- Reverses room charge p_ConsumeListNo of room p_BListNo (0 = master account) while the order is active and the room in house.
CREATE OR REPLACE PROCEDURE TR_RoomScoreReckBack(IN p_BListNo INT, IN p_ConsumeListNo INT, IN p_User VARCHAR(50))
BEGIN
  IF NOT EXISTS (SELECT 1 FROM TR_Consume_List c JOIN TR_Order_Inform o ON o.Order_No = c.Order_No
                  WHERE c.ListNo = p_ConsumeListNo AND c.BListNo = IFNULL(p_BListNo, 0) AND c.Item_Value > 0
                    AND o.Order_State IN (0, 1)
                    AND (c.BListNo = 0 OR EXISTS (SELECT 1 FROM TR_Order_Room_List r WHERE r.ListNo = c.BListNo
                                                   AND r.Order_No = c.Order_No AND r.Room_BillState = 2))) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '房账不存在或房间已退房！不能做撤销交易操作！';
  END IF;
  DELETE FROM TR_Consume_List WHERE ListNo = p_ConsumeListNo;
END //

-- Accepts a WeChat order into a new bill on its table or into open bill p_TargetBill; p_DoType is the program's 1.
CREATE OR REPLACE PROCEDURE WXG_WeiXinBillToTCP(IN p_WXBillNo VARCHAR(30), IN p_User VARCHAR(50), IN p_DoType INT,
  IN p_TargetBill VARCHAR(30))
BEGIN
  DECLARE v_State INT DEFAULT NULL;
  DECLARE v_TableNo VARCHAR(20);
  DECLARE v_Man INT;
  DECLARE v_SubNo VARCHAR(30);
  DECLARE v_Value DECIMAL(18,2);
  DECLARE v_PayType VARCHAR(50);
  DECLARE v_DListNo INT DEFAULT NULL;
  DECLARE v_Bill VARCHAR(30) DEFAULT NULL;
  DECLARE v_Run VARCHAR(50);
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  SELECT BillState, TableNo, ManCount, Sub_No, ItemValue, PayForType INTO v_State, v_TableNo, v_Man, v_SubNo, v_Value, v_PayType
    FROM WX_Bill_Inform WHERE Bill_No = p_WXBillNo FOR UPDATE;
  IF v_State IS NULL OR v_State NOT IN (0, 1) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '微信订单不存在或已接单！';
  END IF;
  IF EXISTS (SELECT 1 FROM TCP_Bill_Inform WHERE Remarks LIKE CONCAT('%', p_WXBillNo, '%')) THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '该订单已经接待，不能重复接待！';
  END IF;
  IF IFNULL(p_TargetBill, '') <> '' THEN
    SELECT Bill_No, DListNo INTO v_Bill, v_DListNo FROM TCP_Bill_Inform
     WHERE Bill_No = p_TargetBill AND BillState IN (1, 9) FOR UPDATE;
    IF v_Bill IS NULL THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '并入的单据不存在或已结账！';
    END IF;
    UPDATE TCP_Bill_Inform SET Remarks = LEFT(CONCAT(Remarks, IF(Remarks = '', '', ','), '微信订单:', p_WXBillNo), 500)
     WHERE Bill_No = v_Bill;
  ELSE
    SELECT b.DListNo INTO v_DListNo FROM TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo
      JOIN TCP_Depart_Inform d ON d.ListNo = b.DListNo
     WHERE a.TableNo = v_TableNo ORDER BY d.wxmall > 0 DESC, b.DListNo LIMIT 1;
    IF v_DListNo IS NULL THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '未找到台号信息，不能接单开台！';
    END IF;
    SET v_Run = (SELECT RunName FROM TCP_Runs WHERE DListNo = v_DListNo
                    AND TIME(NOW()) BETWEEN TIME(RunStart) AND TIME(RunEnd) ORDER BY RunStart LIMIT 1);
    CALL TCPX_OpenBill(v_DListNo, v_TableNo, p_User, v_Run, v_Man, '', '', v_SubNo, 0, '',
                       CONCAT('微信订单:', p_WXBillNo), '', NULL, 1, v_Bill);
    IF CHAR_LENGTH(v_Bill) <= 10 THEN
      SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '桌台非空闲状态，不能接单开台！';
    END IF;
  END IF;
  INSERT INTO TCP_Bill_Item (Bill_No, TradeTime, TradeMan, ItemNo, ItemName, ItemSpell, ItemUnite, ItemType, TypeListNo,
         ItemCount, ItemPrice, ItemRate, ItemValue, ItemCost, ReturnVal, PrintFlag, RateFlag, PriceFlag, TimeFlag,
         TimeP1, TimeP2, TimeP3, TimeP4, ItemLift, Remarks, PackageListNo)
  SELECT v_Bill, NOW(), IFNULL(p_User, ''), w.Item_No, w.Item_Name, IFNULL(a.ItemSpell, ''), w.Item_Unite,
         IFNULL(a.TypeName, w.wxitemtype), IFNULL(a.TypeListNo, 0), w.Item_Count, w.Item_Price, 100,
         ROUND(w.Item_Count * w.Item_Price, 2), IFNULL(a.ItemCost, 0), IFNULL(a.ReturnVal, 0), 0, IFNULL(a.RateFlag, 0),
         IFNULL(a.PriceFlag, 0), IF(a.TimeFlag > 0, 1, 0), IFNULL(a.TimeP1, 0), IFNULL(a.TimeP2, 0), IFNULL(a.TimeP3, 0),
         IFNULL(a.TimeP4, 0), IF(a.ItemLift > 0, 1, 0), w.Remarks, 0
    FROM WX_Bill_Item w
    LEFT JOIN (SELECT x.*, y.TypeName FROM TCP_Item_List x JOIN TCP_Item_Type y ON x.TypeListNo = y.ListNo
                WHERE y.DListNo = v_DListNo) a ON a.ItemNo = w.Item_No
   WHERE w.Bill_No = p_WXBillNo ORDER BY w.ListNo;
  UPDATE TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo
    JOIN (SELECT Item_No, SUM(Item_Count) AS n FROM WX_Bill_Item WHERE Bill_No = p_WXBillNo GROUP BY Item_No) w ON w.Item_No = a.ItemNo
     SET a.SellClearCount = a.SellClearCount - w.n
   WHERE t.DListNo = v_DListNo AND a.SellClearFlag > 0;
  IF v_State = 1 AND v_Value <> 0 THEN
    INSERT INTO TCP_Bill_PayFor (Bill_No, TradeTime, TradeMan, PayForType, PayForVal, Remarks, ReckonFlag, Sub_No)
    VALUES (v_Bill, NOW(), IFNULL(p_User, ''), IF(v_PayType = '', '微信支付', v_PayType), v_Value,
            CONCAT('微信订单:', p_WXBillNo), 0, v_SubNo);
  END IF;
  UPDATE WX_Bill_Inform SET BillState = 2, SendOutTime = NOW(), SendOutMan = IFNULL(p_User, '') WHERE Bill_No = p_WXBillNo;
  IF EXISTS (SELECT 1 FROM TCP_Depart_Inform WHERE ListNo = v_DListNo AND wxautoprint > 0) THEN
    CALL TCPX_SendToPrint(v_Bill);
  END IF;
  COMMIT;
END //

-- ---------------------------------------------------------------------------------------------
-- Setup and maintenance
-- ---------------------------------------------------------------------------------------------

-- Creates a discount scheme with a rate row (100, not forced) per item type of the department.
CREATE OR REPLACE PROCEDURE TCP_RateTypeNewSave(IN p_DListNo INT, IN p_Name VARCHAR(50), IN p_UFlag INT, IN p_Remarks VARCHAR(200))
BEGIN
  DECLARE v_ListNo INT;
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF IFNULL(p_Name, '') = '' THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = '请输入折扣方案名称！';
  END IF;
  START TRANSACTION;
  INSERT INTO TCP_Rate_Type (DListNo, RateTypeName, RateUFlag, Remarks)
  VALUES (p_DListNo, p_Name, IF(p_UFlag > 0, 1, 0), IFNULL(p_Remarks, ''));
  SET v_ListNo = LAST_INSERT_ID();
  INSERT INTO TCP_Rate_List (TListNo, TypeListNo, Rate_Val, Rate_Flag)
  SELECT v_ListNo, ListNo, 100, 0 FROM TCP_Item_Type WHERE DListNo = p_DListNo ORDER BY ListNo;
  COMMIT;
END //

-- Clears a department's business data (p_Type 0) or its stock ledger and transfer notes (1).
CREATE OR REPLACE PROCEDURE TCP_ClearTable(IN p_DListNo INT, IN p_Type INT)
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  START TRANSACTION;
  IF p_Type = 0 THEN
    DELETE i FROM TCP_Bill_Item i JOIN TCP_Bill_Inform b ON b.Bill_No = i.Bill_No WHERE b.DListNo = p_DListNo;
    DELETE f FROM TCP_Bill_PayFor f JOIN TCP_Bill_Inform b ON b.Bill_No = f.Bill_No WHERE b.DListNo = p_DListNo;
    DELETE a FROM TCP_All_Item_List a JOIN TCP_All_Printer p ON p.ListNo = a.AListNo WHERE p.DListNo = p_DListNo;
    DELETE FROM TCP_Bill_Inform WHERE DListNo = p_DListNo;
    DELETE FROM TCP_Item_Delete_List WHERE DListNo = p_DListNo;
    DELETE FROM TCP_Item_Free_List WHERE DListNo = p_DListNo;
    DELETE FROM TCP_Product_Print_List WHERE DListNo = p_DListNo;
    DELETE FROM TCP_PayUp_List WHERE DListNo = p_DListNo;
    DELETE t FROM TCP_Book_Table t JOIN TCP_Book_Bill k ON k.ListNo = t.BListNo WHERE k.DListNo = p_DListNo;
    DELETE t FROM TCP_Book_Item t JOIN TCP_Book_Bill k ON k.ListNo = t.BListNo WHERE k.DListNo = p_DListNo;
    DELETE t FROM TCP_Book_PayFor t JOIN TCP_Book_Bill k ON k.ListNo = t.BListNo WHERE k.DListNo = p_DListNo;
    DELETE FROM TCP_Book_Bill WHERE DListNo = p_DListNo;
    UPDATE TCP_Table_Inform a JOIN TCP_Table_Type b ON a.TypeListNo = b.ListNo SET a.TableState = 0
     WHERE b.DListNo = p_DListNo AND a.TableState IN (1, 3);
  ELSEIF p_Type = 1 THEN
    DELETE i FROM TCP_Stock_Bill_Item i JOIN TCP_Stock_Bill s ON s.Bill_No = i.Bill_No WHERE s.DListNo = p_DListNo;
    DELETE FROM TCP_Stock_Bill WHERE DListNo = p_DListNo;
    DELETE FROM TCP_MoveTo_Bill WHERE DListNo = p_DListNo;
  END IF;
  COMMIT;
END //

-- Rescans the stock ledger after stock item unit or type changes: it holds no unit or type, so nothing to do.
CREATE OR REPLACE PROCEDURE TCP_StockAutoScanItem(IN p_DListNo INT)
BEGIN
END //

-- Deleting a table type deletes its tables, as frmTableInform tells the user before it deletes one.
CREATE OR REPLACE TRIGGER TCP_Table_Type_Delete AFTER DELETE ON TCP_Table_Type FOR EACH ROW
BEGIN
  DELETE FROM TCP_Table_Inform WHERE TypeListNo = OLD.ListNo;
END //

-- Carries a renamed basic-data item into the chain's records that store the name.
CREATE OR REPLACE PROCEDURE TRS_BasicItemSaveDo(IN p_ItemType VARCHAR(50), IN p_Old VARCHAR(100), IN p_New VARCHAR(100),
  IN p_ChainNo VARCHAR(20))
BEGIN
  DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; RESIGNAL; END;
  IF IFNULL(p_Old, '') <> '' AND IFNULL(p_New, '') <> '' AND p_Old <> p_New THEN
    START TRANSACTION;
    IF p_ItemType = 'CP付款方式' THEN
      UPDATE TCP_Bill_PayFor f JOIN TCP_Bill_Inform b ON b.Bill_No = f.Bill_No SET f.PayForType = p_New
       WHERE f.PayForType = p_Old AND b.Chain_No = p_ChainNo;
      UPDATE TCP_Book_PayFor f JOIN TCP_Book_Bill k ON k.ListNo = f.BListNo JOIN TCP_Depart_Inform d ON d.ListNo = k.DListNo
         SET f.PayForType = p_New WHERE f.PayForType = p_Old AND d.Chain_No = p_ChainNo;
    ELSEIF p_ItemType = 'CP营销员' THEN
      UPDATE TCP_Bill_Inform SET SalerMan = p_New WHERE SalerMan = p_Old AND Chain_No = p_ChainNo;
      UPDATE TCP_Book_Bill k JOIN TCP_Depart_Inform d ON d.ListNo = k.DListNo SET k.SaleMan = p_New
       WHERE k.SaleMan = p_Old AND d.Chain_No = p_ChainNo;
    ELSEIF p_ItemType = 'CP客户类型' THEN
      UPDATE TCP_Book_Bill k JOIN TCP_Depart_Inform d ON d.ListNo = k.DListNo SET k.CustomType = p_New
       WHERE k.CustomType = p_Old AND d.Chain_No = p_ChainNo;
    ELSEIF p_ItemType = '项目单位' THEN
      UPDATE TCP_Item_List a JOIN TCP_Item_Type t ON a.TypeListNo = t.ListNo JOIN TCP_Depart_Inform d ON d.ListNo = t.DListNo
         SET a.ItemUnite = p_New WHERE a.ItemUnite = p_Old AND d.Chain_No = p_ChainNo;
    ELSEIF p_ItemType = '仓库名称' THEN
      UPDATE TCP_Stock_Bill s JOIN TCP_Depart_Inform d ON d.ListNo = s.DListNo SET s.StockName = p_New
       WHERE s.StockName = p_Old AND d.Chain_No = p_ChainNo;
      UPDATE TCP_MoveTo_Bill m JOIN TCP_Depart_Inform d ON d.ListNo = m.DListNo
         SET m.OutStock_Name = IF(m.OutStock_Name = p_Old, p_New, m.OutStock_Name),
             m.InStock_Name = IF(m.InStock_Name = p_Old, p_New, m.InStock_Name)
       WHERE (m.OutStock_Name = p_Old OR m.InStock_Name = p_Old) AND d.Chain_No = p_ChainNo;
    END IF;
    COMMIT;
  END IF;
END //

-- Next stock bill number of a department and day: RK (type 1) or CK (2) in TCP_Stock_Bill, YK (3) in TCP_MoveTo_Bill,
-- + DListNo + '-' + yyyyMMdd + 4-digit sequence.
CREATE OR REPLACE FUNCTION TCP_GetNewSTOrderNo(p_DListNo VARCHAR(20), p_Date DATETIME, p_Type INT) RETURNS VARCHAR(30)
READS SQL DATA
BEGIN
  DECLARE v_Head VARCHAR(30);
  DECLARE v_Seq INT;
  IF p_Type NOT IN (1, 2, 3) OR p_Date IS NULL THEN
    RETURN '';
  END IF;
  SET v_Head = CONCAT(ELT(p_Type, 'RK', 'CK', 'YK'), TRIM(p_DListNo), '-', DATE_FORMAT(p_Date, '%Y%m%d'));
  IF p_Type = 3 THEN
    SELECT IFNULL(MAX(CAST(SUBSTRING(Bill_No, CHAR_LENGTH(v_Head) + 1) AS UNSIGNED)), 0) + 1 INTO v_Seq
      FROM TCP_MoveTo_Bill WHERE Bill_No LIKE CONCAT(v_Head, '%');
  ELSE
    SELECT IFNULL(MAX(CAST(SUBSTRING(Bill_No, CHAR_LENGTH(v_Head) + 1) AS UNSIGNED)), 0) + 1 INTO v_Seq
      FROM TCP_Stock_Bill WHERE Bill_No LIKE CONCAT(v_Head, '%');
  END IF;
  RETURN CONCAT(v_Head, IF(v_Seq > 9999, v_Seq, LPAD(v_Seq, 4, '0')));
END //

-- A transfer note's issue and receipt bills go with it when it is deleted.
CREATE OR REPLACE TRIGGER TCP_MoveTo_Bill_Delete AFTER DELETE ON TCP_MoveTo_Bill FOR EACH ROW
BEGIN
  DELETE FROM TCP_Stock_Bill_Item WHERE Bill_No IN (OLD.OutBill_No, OLD.InBill_No);
  DELETE FROM TCP_Stock_Bill WHERE Bill_No IN (OLD.OutBill_No, OLD.InBill_No);
END //

DELIMITER ;

-- The chains a user may switch to (SQL Server's table function dbo.TRF_AppGetChainFromUser(UserNo)):
-- every enabled chain for a group of all chains ('<所有>'), else the group's own chain and those
-- linked in User_Group_Chain. Arg1 is the user number; the SQL Server stand-in reads
-- "FROM TRF_AppGetChainFromUser('u')" as "FROM (SELECT * FROM TRF_AppGetChainFromUser WHERE Arg1='u')".
CREATE OR REPLACE VIEW TRF_AppGetChainFromUser AS
SELECT a.Use_No AS Arg1, d.Chain_No, d.Chain_Name
  FROM User_QuanXian a JOIN User_Group b ON b.Group_No = a.Group_No
  JOIN Chain_Infor d ON b.Chain_No = '<所有>' OR d.Chain_No = b.Chain_No
 WHERE d.Web_Enabled > 0
UNION
SELECT a.Use_No, d.Chain_No, d.Chain_Name
  FROM User_QuanXian a JOIN User_Group_Chain c ON c.Group_No = a.Group_No
  JOIN Chain_Infor d ON d.Chain_No = c.Chain_No
 WHERE d.Web_Enabled > 0;
