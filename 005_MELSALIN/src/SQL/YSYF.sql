-- YSYF 数据库结构:程序的 SQL 用到、而代码自己不建的表、函数和存储过程,以及首次运行所需的初始数据。
-- 各批之间以单独一行 GO 分隔。

-- 系统参数(单行):八个单据编号(两位前缀 + yyyyMMdd + 三位流水号)、单位信息、Logo、自动库存、远程备份文件、数据库版本
CREATE TABLE [dbo].[Parameter] (
	[WareInMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareInPayMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareInBackMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareInBackPayMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareOutMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareOutPayMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareOutBackMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareOutBackPayMaxID] [varchar] (13) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[CorpName] [varchar] (100) COLLATE Chinese_PRC_CI_AS NULL ,
	[CorpPhone] [varchar] (100) COLLATE Chinese_PRC_CI_AS NULL ,
	[CorpFax] [varchar] (100) COLLATE Chinese_PRC_CI_AS NULL ,
	[CorpAddress] [varchar] (100) COLLATE Chinese_PRC_CI_AS NULL ,
	[CorpAccount] [varchar] (100) COLLATE Chinese_PRC_CI_AS NULL ,
	[CorpOpenAccountBank] [varchar] (100) COLLATE Chinese_PRC_CI_AS NULL ,
	[CorpOtherAccount] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Logo] [image] NULL ,
	[UseAutoStock] [bit] NOT NULL DEFAULT 0 ,
	[BackUpFile] [image] NULL ,
	[DBVersion] [decimal] (18, 2) NULL
)
GO

INSERT INTO [dbo].[Parameter] ([WareInMaxID], [WareInPayMaxID], [WareInBackMaxID], [WareInBackPayMaxID], [WareOutMaxID], [WareOutPayMaxID], [WareOutBackMaxID], [WareOutBackPayMaxID], [CorpName], [CorpPhone], [CorpFax], [CorpAddress], [CorpAccount], [CorpOpenAccountBank], [CorpOtherAccount], [UseAutoStock], [DBVersion])
VALUES ('CK00000000000', 'CF00000000000', 'CT00000000000', 'CB00000000000', 'XK00000000000', 'XF00000000000', 'XT00000000000', 'XB00000000000', '', '', '', '', '', '', '', 0, 1.00)
GO

-- 用户与试用信息(单行):SetupDate 为空表示首次使用
CREATE TABLE [dbo].[Users] (
	[UserName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[UserPwd] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[SetupDate] [datetime] NULL ,
	[TryDate] [datetime] NULL ,
	[TodayTryTimes] [int] NOT NULL DEFAULT 0
)
GO

INSERT INTO [dbo].[Users] ([UserName], [UserPwd], [SetupDate], [TryDate], [TodayTryTimes]) VALUES ('admin', '', NULL, NULL, 0)
GO

-- 客户端注册信息:每台电脑一行
CREATE TABLE [dbo].[ClientParameter] (
	[ComputerID] [varchar] (100) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[RegisterID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL
)
GO

-- 客户,ShouldReceipt 为应收款余额
CREATE TABLE [dbo].[Customer] (
	[CustomerID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[CustomerName] [varchar] (100) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[LinkMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Phone] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Fax] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Mobile] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Address] [varchar] (200) COLLATE Chinese_PRC_CI_AS NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[ShouldReceipt] [money] NOT NULL DEFAULT 0
)
GO

-- 供应商,ShouldPay 为应付款余额
CREATE TABLE [dbo].[Provide] (
	[ProvideID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[ProvideName] [varchar] (100) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[LinkMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Phone] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Fax] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Mobile] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Address] [varchar] (200) COLLATE Chinese_PRC_CI_AS NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[ShouldPay] [money] NOT NULL DEFAULT 0
)
GO

-- 客户往来款:OrderType 0 应收款,1 实收款,2 应退款,3 退款
CREATE TABLE [dbo].[CustomerMoney] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[ParentOrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[CustomerID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[MoneyDate] [datetime] NOT NULL ,
	[PayMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ReceiptMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Money] [money] NOT NULL DEFAULT 0 ,
	[PayType] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayTicketID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[OrderType] [int] NOT NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[ComeAndGoShouldMoney] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 供应商往来款:OrderType 0 应付款,1 实付款,2 应退款,3 退款
CREATE TABLE [dbo].[ProvideMoney] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[ParentOrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ProvideID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[MoneyDate] [datetime] NOT NULL ,
	[PayMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ReceiptMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Money] [money] NOT NULL DEFAULT 0 ,
	[PayType] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayTicketID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[OrderType] [int] NOT NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[ComeAndGoShouldMoney] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 结算方式
CREATE TABLE [dbo].[PayType] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[PayTypeName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL
)
GO

-- 商品类别(树):ParentID 为 '0' 的是顶层类别
CREATE TABLE [dbo].[WareCatalog] (
	[CatalogID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[CatalogName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[ParentID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[ShowOrder] [int] NOT NULL DEFAULT 0
)
GO

-- 商品
CREATE TABLE [dbo].[Ware] (
	[WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[CatalogID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NULL ,
	[Price] [money] NOT NULL DEFAULT 0 ,
	[StockCount] [money] NOT NULL DEFAULT 0 ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 采购员
CREATE TABLE [dbo].[WareInMan] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[ManName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL
)
GO

-- 销售员
CREATE TABLE [dbo].[WareOutMan] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[ManName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL
)
GO

-- 某商品在日期范围内的采购金额(采购统计表 SumWareMoney)
CREATE FUNCTION [dbo].[GetWareInMoney] (@WareName varchar(50), @SmallDate datetime, @LargeDate datetime)
RETURNS money
AS
BEGIN
	Declare @SumMoney money
	Set @SumMoney = (Select Sum([Price]*[Amount]) From WareInDetail Where [WareName] = @WareName And [OrderID] In (Select OrderID From WareIn Where [OrderDate] >= @SmallDate And [OrderDate] <= @LargeDate))
	if @SumMoney is null
		Set @SumMoney = 0
	return @SumMoney
END
GO

-- 某商品在日期范围内的销售金额(销售统计表 SumWareMoney)
CREATE FUNCTION [dbo].[GetWareOutMoney] (@WareName varchar(50), @SmallDate datetime, @LargeDate datetime)
RETURNS money
AS
BEGIN
	Declare @SumMoney money
	Set @SumMoney = (Select Sum([Price]*[Amount]) From WareOutDetail Where [WareName] = @WareName And [OrderID] In (Select OrderID From WareOut Where [OrderDate] >= @SmallDate And [OrderDate] <= @LargeDate))
	if @SumMoney is null
		Set @SumMoney = 0
	return @SumMoney
END
GO

-- 二进制字段与服务器文件互转:@isout 0 把文件 @fname 读入字段,1 把字段写出到文件 @fname
CREATE PROCEDURE [dbo].[p_binaryIO]
	@tbname varchar(500),
	@fdname varchar(100),
	@fname varchar(500),
	@tj varchar(100) = '',
	@isout bit = 0
AS
BEGIN
	Declare @sql varchar(8000)
	if @isout = 0
	BEGIN
		Set @sql = 'update ' + @tbname + ' set ' + @fdname + ' = (select BulkColumn from openrowset(bulk ''' + @fname + ''', single_blob) as f)'
		if @tj <> ''
			Set @sql = @sql + ' where ' + @tj
		exec(@sql)
	END
	else
	BEGIN
		Declare @get nvarchar(4000), @data varbinary(max), @obj int
		Set @get = N'select @data = ' + @fdname + N' from ' + @tbname
		if @tj <> ''
			Set @get = @get + N' where ' + @tj
		exec sp_executesql @get, N'@data varbinary(max) output', @data output
		exec sp_OACreate 'ADODB.Stream', @obj output
		exec sp_OASetProperty @obj, 'Type', 1
		exec sp_OAMethod @obj, 'Open'
		exec sp_OAMethod @obj, 'Write', NULL, @data
		exec sp_OAMethod @obj, 'SaveToFile', NULL, @fname, 2
		exec sp_OAMethod @obj, 'Close'
		exec sp_OADestroy @obj
	END
END
GO

-- 分页取数:按 @fldName 排序(@OrderType 1 降序),取第 @PageIndex 页;@IsReCount 1 时只返回总行数
CREATE PROCEDURE [dbo].[UP_GetRecordByPage]
	@tblName varchar(255),
	@fldName varchar(255),
	@PageSize int = 10,
	@PageIndex int = 1,
	@IsReCount bit = 0,
	@OrderType bit = 0,
	@strWhere varchar(1000) = ''
AS
BEGIN
	Declare @sql varchar(6000)
	Declare @where varchar(1100)
	Declare @order varchar(400)
	if @strWhere <> ''
		Set @where = ' where ' + @strWhere
	else
		Set @where = ''
	if @OrderType <> 0
		Set @order = ' order by [' + @fldName + '] desc'
	else
		Set @order = ' order by [' + @fldName + '] asc'
	if @IsReCount <> 0
		Set @sql = 'select count(*) as Total from [' + @tblName + ']' + @where
	else if @PageIndex <= 1
		Set @sql = 'select top ' + cast(@PageSize as varchar(10)) + ' * from [' + @tblName + ']' + @where + @order
	else
	BEGIN
		Set @sql = 'select top ' + cast(@PageSize as varchar(10)) + ' * from [' + @tblName + '] where [' + @fldName + '] not in (select top ' + cast((@PageIndex - 1) * @PageSize as varchar(10)) + ' [' + @fldName + '] from [' + @tblName + ']' + @where + @order + ')'
		if @strWhere <> ''
			Set @sql = @sql + ' and (' + @strWhere + ')'
		Set @sql = @sql + @order
	END
	exec(@sql)
END
GO

-- ==== documents and stock (the documents part writes below this line) ====

-- 采购单:ShouldMoney 应付款,FirstMoney 实付款,ComeAndGoShouldMoney 上期应付款
CREATE TABLE [dbo].[WareIn] (
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[ProvideID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[OrderDate] [datetime] NOT NULL ,
	[OrderMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ShouldMoney] [money] NOT NULL DEFAULT 0 ,
	[FirstMoney] [money] NOT NULL DEFAULT 0 ,
	[MoneyDate] [datetime] NOT NULL ,
	[PayMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ReceiptMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayType] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayTicketID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[WhetherOver] [bit] NOT NULL DEFAULT 0 ,
	[ComeAndGoShouldMoney] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 采购单明细
CREATE TABLE [dbo].[WareInDetail] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Price] [money] NOT NULL DEFAULT 0 ,
	[Amount] [float] NOT NULL DEFAULT 0
)
GO

-- 采购退货单:ShouldMoney 应退款,FirstMoney 已退款
CREATE TABLE [dbo].[WareInBack] (
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[ProvideID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[OrderDate] [datetime] NOT NULL ,
	[OrderMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ShouldMoney] [money] NOT NULL DEFAULT 0 ,
	[FirstMoney] [money] NOT NULL DEFAULT 0 ,
	[MoneyDate] [datetime] NOT NULL ,
	[PayMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ReceiptMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayType] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayTicketID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[WhetherOver] [bit] NOT NULL DEFAULT 0 ,
	[ComeAndGoShouldMoney] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 采购退货单明细
CREATE TABLE [dbo].[WareInBackDetail] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Price] [money] NOT NULL DEFAULT 0 ,
	[Amount] [float] NOT NULL DEFAULT 0
)
GO

-- 销售单:ShouldMoney 应收款,FirstMoney 实收款,ComeAndGoShouldMoney 上期应收款
CREATE TABLE [dbo].[WareOut] (
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[CustomerID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[OrderDate] [datetime] NOT NULL ,
	[OrderMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ShouldMoney] [money] NOT NULL DEFAULT 0 ,
	[FirstMoney] [money] NOT NULL DEFAULT 0 ,
	[MoneyDate] [datetime] NOT NULL ,
	[PayMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ReceiptMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayType] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayTicketID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[WhetherOver] [bit] NOT NULL DEFAULT 0 ,
	[ComeAndGoShouldMoney] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 销售单明细
CREATE TABLE [dbo].[WareOutDetail] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Price] [money] NOT NULL DEFAULT 0 ,
	[Amount] [float] NOT NULL DEFAULT 0
)
GO

-- 销售退货单:ShouldMoney 应退款,FirstMoney 已退款
CREATE TABLE [dbo].[WareOutBack] (
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[CustomerID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[OrderDate] [datetime] NOT NULL ,
	[OrderMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ShouldMoney] [money] NOT NULL DEFAULT 0 ,
	[FirstMoney] [money] NOT NULL DEFAULT 0 ,
	[MoneyDate] [datetime] NOT NULL ,
	[PayMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[ReceiptMoneyMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayType] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[PayTicketID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NULL ,
	[WhetherOver] [bit] NOT NULL DEFAULT 0 ,
	[ComeAndGoShouldMoney] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL
)
GO

-- 销售退货单明细
CREATE TABLE [dbo].[WareOutBackDetail] (
	[ID] [varchar] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NULL ,
	[Price] [money] NOT NULL DEFAULT 0 ,
	[Amount] [float] NOT NULL DEFAULT 0
)
GO

-- 物品入库单(明细表 StockWareInDetail 由 DAL.StockWareInDetail 自建):SoruceBillID 为来源单据号(采购单、销售退货单自动入库)
CREATE TABLE [dbo].[StockWareIn] (
	[OrderID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[BillID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[SourceBillName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[SoruceBillID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[ProduceDepartment] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[CheckDate] [datetime] NOT NULL ,
	[CheckMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[DealDate] [datetime] NOT NULL ,
	[DealMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NOT NULL
)
GO

-- 库存盘点单
CREATE TABLE [dbo].[StockCheck] (
	[OrderID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[BillID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[CheckDate] [datetime] NOT NULL ,
	[CheckMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[DealDate] [datetime] NOT NULL ,
	[DealMan] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Remark] [varchar] (500) COLLATE Chinese_PRC_CI_AS NOT NULL
)
GO

-- 库存盘点明细:CheckCount 盘点数量,StockCount 盘点前的库存数量
CREATE TABLE [dbo].[StockCheckDetail] (
	[ID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL PRIMARY KEY ,
	[OrderID] [char] (17) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareID] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[WareName] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Unit] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Material] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[Spec] [varchar] (50) COLLATE Chinese_PRC_CI_AS NOT NULL ,
	[CheckCount] [money] NOT NULL ,
	[StockCount] [money] NOT NULL
)
GO
