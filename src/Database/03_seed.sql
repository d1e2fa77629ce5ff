-- HotelGXIF: seed rows for a new database (chain 0001 = App.config ChainNo,
-- department 1 = App.config strDefDepartName). No row carries a licence value.

-- ---------------------------------------------------------------------------------------------
-- Chain, settings
-- ---------------------------------------------------------------------------------------------

INSERT INTO Chain_Infor (Chain_No, Chain_Name, Chain_Address, Chain_Tel, Chain_Fax, Chain_Type, Chain_Web,
                         CityName, Area_Name, Web_Enabled, NoShowUser, NewTime, TempFixLock)
VALUES ('0001', '演示大酒店', '北京市东城区示例路1号', '010-65550001', '010-65550002', '酒店', '演示酒店',
        '北京', '东城区', 1, 0, NULL, NULL);

INSERT INTO TR_Config (Chain_No, Item_Name, Item_Value) VALUES
  ('0001', 'TCP:微信点单当前是否停用', '0'),
  ('0001', 'TCP:是否启用统计计算模式', '0'),
  ('0001', 'TCP:微信应用RUL', ''),
  ('0001', 'TCP:交班自动切换工号', '0'),
  ('0001', 'TCP:库存单据允许无原始单号', '0');

INSERT INTO VIP_Config (ListNo, AutoUpdateWebUrl, DepartAppVerNo, Card_Type, AutoUpdateAppID, SMS_UseFlg,
                        CanRemotePayVIP, NewVIPStateNoOk, AutoCreateVipNo, CanTelMoreVip, NewVIPAutoSendPswdSMS)
VALUES (1, '', 0, 0, 0, 1, 0, 0, 0, 0, 0);

-- Lookup lists
INSERT INTO TR_Basic_Item (Item_Type, Item_Name, Item_Text, Chain_No, OrderNo) VALUES
  ('CP付款方式', '现金', '', '0001', 1),
  ('CP付款方式', '信用卡', '', '0001', 2),
  ('CP付款方式', '挂账', '', '0001', 3),
  ('CP付款方式', '会员卡', '', '0001', 4),
  ('CP付款方式', '抵用券', '', '0001', 5),
  ('CP付款方式', '支付宝', '', '0001', 6),
  ('CP付款方式', '微信支付', '', '0001', 7),
  ('项目单位', '份', '', '0001', 1),
  ('项目单位', '例', '', '0001', 2),
  ('项目单位', '盘', '', '0001', 3),
  ('项目单位', '瓶', '', '0001', 4),
  ('项目单位', '碗', '', '0001', 5),
  ('项目单位', '斤', '', '0001', 6),
  ('项目单位', '千克', '', '0001', 7),
  ('项目单位', '位', '', '0001', 8),
  ('项目单位', '小时', '', '0001', 9),
  ('CP退菜原因', '客人不要了', '', '0001', 1),
  ('CP退菜原因', '上菜太慢', '', '0001', 2),
  ('CP退菜原因', '菜品质量问题', '', '0001', 3),
  ('CP退菜原因', '点错菜', '', '0001', 4),
  ('CP折扣率%', '95', '九五折', '0001', 1),
  ('CP折扣率%', '90', '九折', '0001', 2),
  ('CP折扣率%', '88', '八八折', '0001', 3),
  ('CP折扣率%', '85', '八五折', '0001', 4),
  ('CP折扣率%', '80', '八折', '0001', 5),
  ('CP营销员', '李经理', '', '0001', 1),
  ('CP营销员', '赵经理', '', '0001', 2),
  ('CP客户类型', '散客', '', '0001', 1),
  ('CP客户类型', '协议单位', '', '0001', 2),
  ('CP客户类型', '会员', '', '0001', 3),
  ('CP催菜说明', '请尽快上菜', '', '0001', 1),
  ('CP催菜说明', '客人赶时间,加急', '', '0001', 2),
  ('CP赠菜理由', '老顾客赠送', '', '0001', 1),
  ('CP赠菜理由', '上菜慢补偿', '', '0001', 2),
  ('CP点单说明', '少辣', '', '0001', 1),
  ('CP点单说明', '不要香菜', '', '0001', 2),
  ('CP点单说明', '打包', '', '0001', 3),
  ('CP整桌说明', '客人已到齐,请起菜', '', '0001', 1),
  ('CP整桌说明', '生日宴,请备长寿面', '', '0001', 2),
  ('仓库名称', '总仓库', '', '0001', 1),
  ('仓库名称', '厨房仓库', '', '0001', 2);

-- ---------------------------------------------------------------------------------------------
-- Users and rights
-- ---------------------------------------------------------------------------------------------

INSERT INTO User_Group (Group_No, Group_Name, Chain_No, ReportFindLongDay, ReportFindDays) VALUES
  ('01', '管理员组', '<所有>', 1, 3650),
  ('02', '收银组', '0001', 0, 31);

INSERT INTO User_Group_Chain (Group_No, Chain_No) VALUES ('02', '0001');

-- Use_Pswd = CipherString of mdlPublic: '123' gives '69<', '456' gives '9<?'
INSERT INTO User_QuanXian (Use_No, Use_Name, Group_No, Use_Pswd) VALUES
  ('001', '管理员', '01', '69<'),
  ('002', '收银员', '02', '9<?');

-- Every men_bar code the program checks: the administrators have all of them, the cashiers
-- the ordering, booking, hand-over and WeChat ones (0 = denied).
INSERT INTO User_Group_Limit (Group_No, Modul_Name, Use_Flag) VALUES
  ('01', 'men_bar518', 1),  ('02', 'men_bar518', 0),   -- switch chain
  ('01', 'men_bar580', 1),  ('02', 'men_bar580', 1),   -- WeChat orders
  ('01', 'men_bar581', 1),  ('02', 'men_bar581', 1),
  ('01', 'men_bar582', 1),  ('02', 'men_bar582', 1),
  ('01', 'men_bar1166', 1), ('02', 'men_bar1166', 1),  -- cashier screen: new bill, order, settled bills
  ('01', 'men_bar1167', 1), ('02', 'men_bar1167', 1),
  ('01', 'men_bar1168', 1), ('02', 'men_bar1168', 1),
  ('01', 'men_bar1111', 1), ('02', 'men_bar1111', 0),  -- settings
  ('01', 'men_bar1125', 1), ('02', 'men_bar1125', 0),  -- departments
  ('01', 'men_bar1126', 1), ('02', 'men_bar1126', 0),
  ('01', 'men_bar1127', 1), ('02', 'men_bar1127', 0),
  ('01', 'men_bar1129', 1), ('02', 'men_bar1129', 0),  -- item types and items
  ('01', 'men_bar1130', 1), ('02', 'men_bar1130', 0),
  ('01', 'men_bar1131', 1), ('02', 'men_bar1131', 0),
  ('01', 'men_bar1132', 1), ('02', 'men_bar1132', 0),
  ('01', 'men_bar1133', 1), ('02', 'men_bar1133', 0),
  ('01', 'men_bar1134', 1), ('02', 'men_bar1134', 0),
  ('01', 'men_bar1136', 1), ('02', 'men_bar1136', 0),  -- table types and tables
  ('01', 'men_bar1137', 1), ('02', 'men_bar1137', 0),
  ('01', 'men_bar1138', 1), ('02', 'men_bar1138', 0),
  ('01', 'men_bar1139', 1), ('02', 'men_bar1139', 0),
  ('01', 'men_bar1140', 1), ('02', 'men_bar1140', 0),
  ('01', 'men_bar1141', 1), ('02', 'men_bar1141', 0),
  ('01', 'men_bar1157', 1), ('02', 'men_bar1157', 0),  -- settings
  ('01', 'men_bar1169', 1), ('02', 'men_bar1169', 1),  -- refund items
  ('01', 'men_bar1170', 1), ('02', 'men_bar1170', 1),  -- free items
  ('01', 'men_bar1171', 1), ('02', 'men_bar1171', 1),  -- discounts at checkout
  ('01', 'men_bar1172', 1), ('02', 'men_bar1172', 1),  -- price change, rates
  ('01', 'men_bar1174', 1), ('02', 'men_bar1174', 0),  -- any department in lists
  ('01', 'men_bar1176', 1), ('02', 'men_bar1176', 0),  -- set meals
  ('01', 'men_bar1177', 1), ('02', 'men_bar1177', 0),
  ('01', 'men_bar1178', 1), ('02', 'men_bar1178', 0),
  ('01', 'men_bar1204', 1), ('02', 'men_bar1204', 1),  -- confirm hand-over
  ('01', 'men_bar1206', 1), ('02', 'men_bar1206', 0),  -- delete hand-over
  ('01', 'men_bar1207', 1), ('02', 'men_bar1207', 0),  -- audit hand-over
  ('01', 'men_bar1209', 1), ('02', 'men_bar1209', 0),  -- production points
  ('01', 'men_bar1220', 1), ('02', 'men_bar1220', 0),  -- stock transfers
  ('01', 'men_bar1221', 1), ('02', 'men_bar1221', 0),
  ('01', 'men_bar1224', 1), ('02', 'men_bar1224', 1),  -- bookings
  ('01', 'men_bar1225', 1), ('02', 'men_bar1225', 1),
  ('01', 'men_bar1226', 1), ('02', 'men_bar1226', 0),
  ('01', 'men_bar1227', 1), ('02', 'men_bar1227', 1),
  ('01', 'men_bar1228', 1), ('02', 'men_bar1228', 1),
  ('01', 'men_bar1229', 1), ('02', 'men_bar1229', 1);

-- ---------------------------------------------------------------------------------------------
-- Department 1 and its setup
-- ---------------------------------------------------------------------------------------------

INSERT INTO TCP_Depart_Inform (ListNo, Chain_No, DepartName, DepartFlag, DepartTelNo, DepartAddress, RoundType, Remarks,
                               ReckAutoCalcCash, DefOrderState, StockBillOutAutoCheck, PrintFlag, OrderSavePrint,
                               wxmall, wxautoprint, PriceVipType1, PriceVipType2, PriceVipType3, PriceVipType4,
                               wxonlytablebar, wxintegprice, wxbillshowtelno, wxCanPayFor, NumFSNoPrint, CancelDelFlag)
VALUES (1, '0001', '中餐厅', 'A', '010-65550010', '演示大酒店二楼', 0, '',
        1, 0, 0, 1, 1,
        0, 0, '金卡会员', '', '', '',
        0, 0, 0, 0, 0, 0);

INSERT INTO TCP_Depart_User (DListNo, UserNo, TradeTime) VALUES
  (1, '001', '2026-01-01 09:00:00'),
  (1, '002', '2026-01-01 09:00:00');

INSERT INTO TCP_Runs (DListNo, RunName, RunStart, RunEnd) VALUES
  (1, '午市', '1900-01-01 10:00:00', '1900-01-01 15:59:59'),
  (1, '晚市', '1900-01-01 16:00:00', '1900-01-01 23:59:59');

INSERT INTO TCP_Waiter_List (DListNo, UserNo, UserName, CanDelFlag) VALUES
  (1, 'W01', '张丽', 0),
  (1, 'W02', '王强', 1);

-- Tile colours (Color.ToArgb): LightGreen, Orange, Gray, LightSkyBlue
INSERT INTO TCP_Table_State (ListNo, State_Name, State_Color, Remarks) VALUES
  (1, '空闲', '-7278960', ''),
  (2, '使用', '-23296', ''),
  (3, '维修', '-8355712', ''),
  (4, '预订', '-7876870', '');

INSERT INTO TCP_Table_Type (ListNo, DListNo, TypeName, Remarks, PListNo, PItemName, FastFlag) VALUES
  (1, 1, '大厅', '', 0, '', 0),
  (2, 1, '包间', '', 0, '', 0),
  (3, 1, '快餐', '零售模式', 0, '', 1);

INSERT INTO TCP_Table_Inform (TypeListNo, TableNo, TableName, TableState, Remarks, ManCount) VALUES
  (1, 'A01', '大厅1号', 0, '', 4),
  (1, 'A02', '大厅2号', 0, '', 4),
  (1, 'A03', '大厅3号', 0, '', 4),
  (1, 'A04', '大厅4号', 0, '', 4),
  (1, 'A05', '大厅5号', 0, '', 6),
  (1, 'A06', '大厅6号', 0, '', 6),
  (2, 'V01', '牡丹厅', 0, '', 10),
  (2, 'V02', '芙蓉厅', 0, '', 10),
  (2, 'V03', '梅花厅', 0, '', 12),
  (3, 'K01', '快餐1', 0, '', 1),
  (3, 'K02', '快餐2', 0, '', 1),
  (3, 'K03', '快餐3', 0, '', 1),
  (3, 'K04', '快餐4', 0, '', 1),
  (3, 'K05', '快餐5', 0, '', 1);

-- ---------------------------------------------------------------------------------------------
-- Menu
-- ---------------------------------------------------------------------------------------------

INSERT INTO TCP_Item_Type (ListNo, DListNo, TypeNo, TypeName, Remarks, wxmall, StockOnly) VALUES
  (1, 1, '01', '凉菜', '', 0, 0),
  (2, 1, '02', '热菜', '', 0, 0),
  (3, 1, '03', '酒水饮料', '', 0, 0),
  (4, 1, '04', '主食', '', 0, 0),
  (5, 1, '05', '棋牌娱乐', '', 0, 0),
  (6, 1, '06', '原料', '库存原料', 0, 1);

-- Menu items (OrderFlag 1): 0203 红烧肉 has a sell-out count, 0204 清蒸鲈鱼 is weighed,
-- 0205 时令蔬菜 allows a price change, 0501 麻将房 is charged by time
-- (120 minutes minimum, 10 free, then 15.00 per 30 minutes).
-- Stock items (OrderFlag 0): 9001-9003.
INSERT INTO TCP_Item_List (ListNo, TypeListNo, ItemNo, ItemName, ItemSpell, ItemUnite, ItemPrice, ItemCost, Remarks,
                           DisEnabled, RateFlag, TimeFlag, StockFlag, IntegFlag, PriceFlag, StockPrice,
                           TimeP1, TimeP2, TimeP3, TimeP4, OrderFlag, SellClearFlag, SellClearCount, SellClearTime,
                           ItemLift, ReturnVal, ShowMsgFlag, wxmall, RecommendFlag, ItemPriceV1) VALUES
  (1,  1, '0101', '拍黄瓜',   'PHG',  '份',   18.00,  5.00, '', 0, 1, 0, 1, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (2,  1, '0102', '皮蛋豆腐', 'PDDF', '份',   16.00,  5.00, '', 0, 1, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (3,  2, '0201', '宫保鸡丁', 'GBJD', '份',   38.00, 14.00, '', 0, 1, 0, 1, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 2.00, 0, 0, 1, 35.00),
  (4,  2, '0202', '鱼香肉丝', 'YXRS', '份',   32.00, 12.00, '', 0, 1, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (5,  2, '0203', '红烧肉',   'HSR',  '份',   48.00, 18.00, '', 0, 1, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 1, 10.000, '2026-01-01 09:00:00', 0, 0.00, 0, 0, 0,  0.00),
  (6,  2, '0204', '清蒸鲈鱼', 'QZLY', '斤',   68.00, 30.00, '', 0, 1, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 1, 0.00, 0, 0, 0,  0.00),
  (7,  2, '0205', '时令蔬菜', 'SLSC', '份',   22.00,  6.00, '', 0, 1, 0, 0, 1, 1,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (8,  3, '0301', '可乐',     'KL',   '瓶',    6.00,  2.00, '', 0, 1, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (9,  3, '0302', '啤酒',     'PJ',   '瓶',   10.00,  4.00, '', 0, 0, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (10, 4, '0401', '米饭',     'MF',   '碗',    2.00,  0.50, '', 0, 0, 0, 0, 0, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (11, 4, '0402', '扬州炒饭', 'YZCF', '份',   22.00,  6.00, '', 0, 1, 0, 0, 1, 0,  0.00,   0,  0,  0,  0.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (12, 5, '0501', '麻将房',   'MJF',  '小时', 60.00,  0.00, '', 0, 1, 1, 0, 1, 0,  0.00, 10, 120, 30, 15.00, 1, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (13, 6, '9001', '鸡胸肉',   'JXR',  '千克',  0.00, 24.00, '', 0, 0, 0, 1, 0, 0, 24.00,   0,  0,  0,  0.00, 0, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (14, 6, '9002', '花生米',   'HSM',  '千克',  0.00, 16.00, '', 0, 0, 0, 1, 0, 0, 16.00,   0,  0,  0,  0.00, 0, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00),
  (15, 6, '9003', '黄瓜',     'HG',   '千克',  0.00,  6.00, '', 0, 0, 0, 1, 0, 0,  6.00,   0,  0,  0,  0.00, 0, 0,  0.000, '2010-01-01', 0, 0.00, 0, 0, 0,  0.00);

-- Cost cards: 宫保鸡丁 uses 鸡胸肉 and 花生米, 拍黄瓜 uses 黄瓜 (kg per portion)
INSERT INTO TCP_Item_Stock_Item (MListNo, SItemListNo, ItemCount) VALUES
  (3, 13, 0.250),
  (3, 14, 0.050),
  (1, 15, 0.300);

-- Opening stock in 总仓库 (an audited receipt): 鸡胸肉 20 kg at 24.00, 花生米 10 kg at 16.00, 黄瓜 30 kg at 6.00
INSERT INTO TCP_Stock_Bill (Bill_No, DListNo, StockName, CheckFlag, Trade_Type, OrderNo) VALUES
  ('RK1-202601010001', 1, '总仓库', 1, 0, 'CG20260101');

INSERT INTO TCP_Stock_Bill_Item (Bill_No, Item_No, Item_Price, Item_CountIn, Item_CountOut) VALUES
  ('RK1-202601010001', '9001', 24.0000, 20.000, 0.000),
  ('RK1-202601010001', '9002', 16.0000, 10.000, 0.000),
  ('RK1-202601010001', '9003', 6.0000, 30.000, 0.000);

-- Set meal 双人套餐: three fixed lines and one of two optional dishes
INSERT INTO TCP_Package (ListNo, DListNo, ItemNo, ItemName, ItemCount, ItemValue, SelFlag, SelCount, Remarks) VALUES
  (1, 1, '01', '双人套餐', 5.000, 98.00, 1, 1, '宫保鸡丁、拍黄瓜、可乐两瓶,另选一道热菜');

INSERT INTO TCP_Package_List (PListNo, TypeListNo, ItemNo, ItemName, ItemSpell, ItemUnite, ItemPrice, TypeName,
                              RateFlag, IntegFlag, SelFlag, IsMainItem, Remarks, ItemCount, TempFlag) VALUES
  (1, 2, '0201', '宫保鸡丁', 'GBJD', '份', 38.00, '热菜',     1, 1, 0, 1, '', 1.000, 0),
  (1, 1, '0101', '拍黄瓜',   'PHG',  '份', 18.00, '凉菜',     1, 1, 0, 0, '', 1.000, 0),
  (1, 3, '0301', '可乐',     'KL',   '瓶',  6.00, '酒水饮料', 1, 1, 0, 0, '', 2.000, 0),
  (1, 2, '0202', '鱼香肉丝', 'YXRS', '份', 32.00, '热菜',     1, 1, 1, 0, '', 1.000, 0),
  (1, 2, '0203', '红烧肉',   'HSR',  '份', 48.00, '热菜',     1, 1, 1, 0, '', 1.000, 0);

-- Discount scheme: 10% off food, drinks and the games room at full price
INSERT INTO TCP_Rate_Type (ListNo, DListNo, RateTypeName, RateUFlag, Remarks) VALUES
  (1, 1, '会员九折', 1, '酒水不打折');

INSERT INTO TCP_Rate_List (TListNo, TypeListNo, Rate_Val, Rate_Flag) VALUES
  (1, 1, 90.00, 0),
  (1, 2, 90.00, 0),
  (1, 3, 100.00, 0),
  (1, 4, 90.00, 0),
  (1, 5, 100.00, 0);

-- Production points and the item types sent to them; printers for whole-bill and item notes
INSERT INTO TCP_Product_List (ListNo, DListNo, ProductName, PrinterName, AllPrint, Remarks) VALUES
  (1, 1, '热菜厨房', '热菜厨房打印机', 0, ''),
  (2, 1, '凉菜间',   '凉菜间打印机',   0, ''),
  (3, 1, '吧台',     '吧台打印机',     1, '');

INSERT INTO TCP_Product_Type (PListNo, TypeListNo) VALUES
  (1, 2),
  (1, 4),
  (2, 1),
  (3, 3);

INSERT INTO TCP_All_Printer (DListNo, PrinterName, PrinterType) VALUES
  (1, '传菜口打印机', 0),
  (1, '热菜厨房打印机', 1);

-- WeChat orders from the web shop, not completed: two unpaid on A05 and A06, one accepted on V03
INSERT INTO WX_Bill_Inform (Bill_No, BillState, ItemCount, ItemValue, SendOutTime, SendOutMan, ReceiveTel, ReceiveMan,
                            ReceiveAddr, TableNo, ManCount) VALUES
  ('WX2026010100001', 0, 3, 42.00, NULL, '', '13900000001', '陈先生', '', 'K03', 2),
  ('WX2026010100002', 0, 3, 44.00, NULL, '', '13900000002', '刘女士', '', 'K04', 3),
  ('WX2026010100003', 2, 2, 40.00, '2026-01-01 12:05:00', '收银员', '13900000003', '周先生', '', 'V03', 4);

INSERT INTO WX_Bill_Item (Bill_No, Item_No, Item_Name, wxitemtype, Item_Unite, Item_Price, Item_Count, Remarks) VALUES
  ('WX2026010100001', '0201', '宫保鸡丁', '热菜', '份', 38.00, 1.000, '少辣'),
  ('WX2026010100001', '0401', '米饭', '主食', '碗', 2.00, 2.000, ''),
  ('WX2026010100002', '0202', '鱼香肉丝', '热菜', '份', 32.00, 1.000, ''),
  ('WX2026010100002', '0301', '可乐', '酒水饮料', '瓶', 6.00, 2.000, ''),
  ('WX2026010100003', '0101', '拍黄瓜', '凉菜', '份', 18.00, 1.000, ''),
  ('WX2026010100003', '0402', '扬州炒饭', '主食', '份', 22.00, 1.000, '');

-- ---------------------------------------------------------------------------------------------
-- Members, hang-account customer, voucher
-- ---------------------------------------------------------------------------------------------

INSERT INTO VIP_Type (Type_Name, Type_All) VALUES
  ('金卡会员', 1),
  ('银卡会员', 0);

INSERT INTO VIP_Type_Chain (Type_Name, Chain_No) VALUES ('银卡会员', '0001');

INSERT INTO VIP_Main (VIP_No, VIP_Type, VIP_LiftSum, VIP_IntegVal, VIP_HangFlag) VALUES
  ('V000001', '金卡会员', 500.00, 1200.00, 0);

INSERT INTO VIP_Item (Sub_No, VIP_No, Sub_Name) VALUES ('88880001', 'V000001', '张三');

INSERT INTO VIP_Consume_List (Remarks, Sub_No, VIP_ChainNo, PayType, PayFor, PayFree, LeaveSum, SalerName, TradeTime) VALUES
  ('', '88880001', '0001', '现金', 450.00, 50.00, 500.00, '李经理', '2026-01-02 10:00:00');

INSERT INTO TR_Custom_Inform (Chain_No, CustomNo, CustomName, CustomType, HangLimit, HangSumAll, HangFlag, CustomPswd, Remarks) VALUES
  ('0001', 'C001', '新华贸易公司', '协议单位', 5000.00, 0.00, 1, '', '月结');

INSERT INTO TR_Vouchers_Item (Item_No, Item_Value, Item_State, EndTime) VALUES
  ('DY0001', 50.00, 1, '2030-12-31 23:59:59'),
  ('DY0002', 100.00, 1, '2030-12-31 23:59:59');

-- ---------------------------------------------------------------------------------------------
-- Hotel side: a guest in room 8201, and a temporary (non-room) account
-- ---------------------------------------------------------------------------------------------

INSERT INTO TR_Order_Inform (Order_No, Chain_No, Order_State, TempFlag, MadeTime, Custom_Name, Custom_Type, Custom_No,
                             Custom_Company, CheckInTime, CheckOutTime, SelRoomState, Book_LinkMan, Book_LinkTel,
                             Vip_SubNo, Remarks) VALUES
  ('R2026010100001', '0001', 1, 0, '2026-01-01 12:00:00', '李四', '散客', '', '',
   '2026-01-01 12:00:00', '2030-12-31 12:00:00', 1, '李四', '13800000001', '', ''),
  ('T2026010100001', '0001', 1, 1, '2026-01-01 12:00:00', '会务组', '协议单位', '', '新华贸易公司',
   '2026-01-01 12:00:00', '2030-12-31 12:00:00', 0, '王五', '13800000002', '', '临时账户');

INSERT INTO TR_Order_Room_List (ListNo, Order_No, Room_No, Man_Name, RoomPrice, SelectRoomTime, Cancel_Date, Room_BillState) VALUES
  (1, 'R2026010100001', '8201', '李四', 388.00, '2026-01-01 12:00:00', '2030-12-31 12:00:00', 2);

-- Room night charged and a 1000.00 deposit paid; the temporary account holds a 500.00 deposit
INSERT INTO TR_Consume_List (BListNo, Order_No, Item_Value, PayFor_Value, Bill_No, TradeTime, TradeMan, Remarks) VALUES
  (1, 'R2026010100001', 388.00, 0.00, '', '2026-01-01 12:00:00', '前台', '房费'),
  (1, 'R2026010100001', 0.00, 1000.00, '', '2026-01-01 12:00:00', '前台', '押金'),
  (0, 'T2026010100001', 0.00, 500.00, '', '2026-01-01 12:00:00', '前台', '押金');

INSERT INTO TR_RoomCreditPre_List (BListNo, OrderNo, Chain_No, CreditVal) VALUES
  (1, 'R2026010100001', '0001', 2000.00);

-- ---------------------------------------------------------------------------------------------
-- SMS templates for bookings
-- ---------------------------------------------------------------------------------------------

INSERT INTO Web_SMS_Modul (Item_Name, Item_Temp, EnabledFlag) VALUES
  ('部门预订成功', '[%宾客名称%]您好,您已预订[%分店名称%][%部门名称%][%到店日期%] [%到店时间%]([%预订时段%])[%预订台数%]桌,台号[%预订台号%],[%到店人数%]人,押金[%预订押金%]元。电话[%部门电话%],地址[%部门地址%]。', 1),
  ('部门预订取消', '[%宾客名称%]您好,您在[%分店名称%][%部门名称%][%到店日期%] [%到店时间%]的预订已取消。电话[%部门电话%]。', 1);
