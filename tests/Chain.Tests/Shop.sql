-- 三层示例所用的表：门店与用户（BLL.Shop.Add 同时为新门店加一名管理员），以及日历计数所读的提醒、服务单与拍摄记录
CREATE TABLE [dbo].[Shop] (
    [ShopID] varchar(50) NOT NULL PRIMARY KEY,
    [WhetherHead] bit NOT NULL DEFAULT 0,
    [WhetherDirect] bit NOT NULL DEFAULT 0,
    [WhetherFreeze] bit NOT NULL DEFAULT 0,
    [ShopName] varchar(50) NULL,
    [MasterMan] varchar(50) NULL,
    [LinkMan] varchar(50) NULL,
    [Phone] varchar(50) NULL,
    [Address] varchar(100) NULL,
    [Remark] varchar(100) NULL,
    [Inf2] varchar(50) NULL,
    [Inf3] varchar(50) NULL
)
GO
CREATE TABLE [dbo].[Users] (
    [UserID] char(17) NOT NULL PRIMARY KEY,
    [ShopID] varchar(50) NULL,
    [UserName] varchar(50) NULL,
    [UserPwd] varchar(50) NULL,
    [TrueName] varchar(50) NULL,
    [Headship] varchar(50) NULL,
    [WhetherFreeze] bit NOT NULL DEFAULT 0,
    [WhetherAdmin] bit NOT NULL DEFAULT 0,
    [Remark] varchar(100) NULL,
    [Inf2] varchar(50) NULL
)
GO
CREATE TABLE [dbo].[Remind] (
    [ID] char(17) NOT NULL PRIMARY KEY,
    [ShopID] varchar(50) NULL,
    [CustomerID] varchar(50) NULL,
    [WhetherInsider] bit NOT NULL DEFAULT 0,
    [RemindDate] datetime NULL,
    [RemindTypeID] int NOT NULL DEFAULT 0,
    [OrderID] varchar(50) NULL,
    [OrderTypeID] int NOT NULL DEFAULT 0,
    [ManName] varchar(50) NULL,
    [WomanName] varchar(50) NULL,
    [Phone] varchar(100) NULL
)
GO
CREATE TABLE [dbo].[SuiteOrder] (
    [OrderID] varchar(50) NOT NULL PRIMARY KEY,
    [ShopID] varchar(50) NULL
)
GO
CREATE TABLE [dbo].[SuiteOrderShoot] (
    [OrderID] varchar(50) NOT NULL,
    [ShootDate] datetime NULL
)
GO
