/*
 * Builds data-access objects by reflection. Each Create method appends a class name to the static
 * path, passes path and that full type name to CreateObject, and casts the result to its
 * interface. CreateObject first asks DataCache for an object stored under the full type name. On a
 * miss it loads the assembly named by path, creates the type and stores the instance, so later
 * calls for the same name return that same object. The static path must be assigned before the
 * first Create call, and the concrete classes must sit in a namespace equal to that assembly name;
 * load or construction failures come back as null rather than as exceptions.
 */
using MELSALIN.IDAL;

namespace MELSALIN.DALFactory
{
    public sealed class DataAccess
    {
        /// <summary>
        /// Assembly name used by every Create method, and also the namespace prefix of the classes
        /// it loads. Nothing in this class assigns it, so it must be set from outside before the
        /// first Create call; each call reads it afresh.
        /// </summary>
        public static string path;

        /// <summary>
        /// Returns the object cached under CacheKey, or creates one by reflection; CacheKey must be
        /// a full type name inside the assembly whose name is path. Inside this method the
        /// parameter path hides the static field of the same name, so the caller decides which
        /// assembly is loaded. A null result means the type was not found, or loading or
        /// construction failed.
        /// </summary>
        public static object CreateObject(string path, string CacheKey)
        {
            // A miss and a key stored with a null value both come back as null here, so either
            // case goes on to load and create.
            object objType = DataCache.GetCache(CacheKey);

            if (objType == null)
            {
                try
                {
                    // Assembly.Load takes an assembly name, not a file path. CreateInstance looks
                    // up CacheKey case-sensitively, calls a public parameterless constructor, and
                    // returns null instead of throwing when no such type exists.
                    objType = System.Reflection.Assembly.Load(path).CreateInstance(CacheKey);
                    // Stores whatever CreateInstance returned, null included. The lookup above is
                    // not locked, so two threads that miss at once can each build an instance; the
                    // later SetCache replaces the earlier one in the cache, while the first caller
                    // keeps its own object.
                    DataCache.SetCache(CacheKey, objType);
                }
                catch
                {
                    // Any exception from loading or constructing is discarded and null is returned
                    // without caching, so the next call with the same key tries again.
                    return null;
                    // error loading type...
                }
            }

            // This is the cached object itself, so every caller asking for the same key receives
            // one shared instance.
            return objType;
        }
#region 系统设置
        /// <summary>
        /// With path set to "A.B", this builds "A.B.ServerParameter", loads assembly "A.B", creates
        /// that type and caches it under "A.B.ServerParameter". Each Create method below follows
        /// the same steps with its own suffix.
        /// </summary>
        public static IServerParameter CreateServerParameter()
        {
            string ClassNamespace = path + ".ServerParameter";
            object objType = CreateObject(path, ClassNamespace);

            // A null from CreateObject casts to null. An object that does not implement
            // IServerParameter throws InvalidCastException here, outside CreateObject's try, so
            // that error reaches the caller and the object stays cached.
            return (IServerParameter)objType;
        }
#endregion

#region 店铺设置
        /// <summary>
        /// After the first successful call, every later call returns the same Shop object, so any
        /// fields it keeps are shared by all callers and threads.
        /// </summary>
        public static IShop CreateShop()
        {
            string ClassNamespace = path + ".Shop";
            object objType = CreateObject(path, ClassNamespace);

            return (IShop)objType;
        }

        /// <summary>
        /// No check on path is made. If it is null, the name becomes just ".Users",
        /// Assembly.Load(null) throws inside CreateObject's try, and the caller gets null.
        /// </summary>
        public static IUsers CreateUsers()
        {
            string ClassNamespace = path + ".Users";
            object objType = CreateObject(path, ClassNamespace);

            return (IUsers)objType;
        }

        /// <summary>
        /// The key contains path, so setting path to another assembly name yields a different key
        /// and a new instance. The object made under the old key stays in DataCache until
        /// ClearCache.
        /// </summary>
        public static IPurview CreatePurview()
        {
            string ClassNamespace = path + ".Purview";
            object objType = CreateObject(path, ClassNamespace);

            return (IPurview)objType;
        }

        /// <summary>
        /// The type name is formed from the assembly name, so the concrete class must sit in a
        /// namespace equal to that name; for example "A.B.UserPurview" must be in assembly "A.B".
        /// </summary>
        public static IUserPurview CreateUserPurview()
        {
            string ClassNamespace = path + ".UserPurview";
            object objType = CreateObject(path, ClassNamespace);

            return (IUserPurview)objType;
        }

        /// <summary>
        /// If the type cannot be found, null is cached under the key. GetCache cannot tell that
        /// from a miss, so each call repeats the assembly load and type lookup and keeps returning
        /// null.
        /// </summary>
        public static IRemind CreateRemind()
        {
            string ClassNamespace = path + ".Remind";
            object objType = CreateObject(path, ClassNamespace);

            return (IRemind)objType;
        }
        /// <summary>
        /// The suffix is matched as part of a whole key, so "A.B.Parameter" and
        /// "A.B.ServerParameter" are separate cache entries holding separate objects.
        /// </summary>
        public static IParameter CreateParameter()
        {
            string ClassNamespace = path + ".Parameter";
            object objType = CreateObject(path, ClassNamespace);

            return (IParameter)objType;
        }
#endregion
#region 仓库管理
        /// <summary>
        /// Because type lookup is case-sensitive, the class must be named exactly Ware; a class
        /// named ware would not be found and this would return null.
        /// </summary>
        public static IWare CreateWare()
        {
            string ClassNamespace = path + ".Ware";
            object objType = CreateObject(path, ClassNamespace);

            return (IWare)objType;
        }
        /// <summary>
        /// The class needs a public parameterless constructor. If it only has constructors with
        /// arguments, CreateInstance throws, the catch turns that into null, and nothing is cached.
        /// </summary>
        public static IWareType CreateWareType()
        {
            string ClassNamespace = path + ".WareType";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareType)objType;
        }
        /// <summary>
        /// Whether the created type implements ISuiteType is checked only by the cast below, after
        /// the object has already been stored in DataCache.
        /// </summary>
        public static ISuiteType CreateSuiteType()
        {
            string ClassNamespace = path + ".SuiteType";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteType)objType;
        }
        /// <summary>
        /// Keys are compared whole, not by prefix, so "A.B.Suite" here never collides with the
        /// "A.B.SuiteType" or "A.B.SuiteWare" entries.
        /// </summary>
        public static ISuite CreateSuite()
        {
            string ClassNamespace = path + ".Suite";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuite)objType;
        }
        public static ISuiteWare CreateSuiteWare()
        {
            string ClassNamespace = path + ".SuiteWare";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteWare)objType;
        }
        /// <summary>
        /// The first call pays for the assembly load and construction; later calls only do a
        /// Hashtable lookup and a cast.
        /// </summary>
        public static IStock CreateStock()
        {
            string ClassNamespace = path + ".Stock";
            object objType = CreateObject(path, ClassNamespace);

            return (IStock)objType;
        }
        /// <summary>
        /// WareIn and WareInDetail are created independently under separate keys. Neither Create
        /// call depends on the other having run, only on path being set.
        /// </summary>
        public static IWareIn CreateWareIn()
        {
            string ClassNamespace = path + ".WareIn";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareIn)objType;
        }
        public static IWareInDetail CreateWareInDetail()
        {
            string ClassNamespace = path + ".WareInDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareInDetail)objType;
        }
        /// <summary>
        /// A caller cannot get a fresh object here. Only DataCache.ClearCache discards the cached
        /// instance, and it discards every entry at once.
        /// </summary>
        public static IWareOut CreateWareOut()
        {
            string ClassNamespace = path + ".WareOut";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareOut)objType;
        }
        public static IWareOutDetail CreateWareOutDetail()
        {
            string ClassNamespace = path + ".WareOutDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareOutDetail)objType;
        }
        /// <summary>
        /// After ClearCache, the next call builds a new WareCheck object. References that callers
        /// already hold to the old one keep working independently of the new one.
        /// </summary>
        public static IWareCheck CreateWareCheck()
        {
            string ClassNamespace = path + ".WareCheck";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareCheck)objType;
        }
        public static IWareCheckDetail CreateWareCheckDetail()
        {
            string ClassNamespace = path + ".WareCheckDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareCheckDetail)objType;
        }
        /// <summary>
        /// Assembly.Load returns the already loaded assembly when called again with the same name,
        /// so building a second type from the same path does not load another copy.
        /// </summary>
        public static IFixedAssets CreateFixedAssets()
        {
            string ClassNamespace = path + ".FixedAssets";
            object objType = CreateObject(path, ClassNamespace);

            return (IFixedAssets)objType;
        }
        /// <summary>
        /// The suffix is taken literally, so the concrete class must be spelled WareAblum to match.
        /// </summary>
        public static IWareAblum CreateWareAblum()
        {
            string ClassNamespace = path + ".WareAblum";
            object objType = CreateObject(path, ClassNamespace);

            return (IWareAblum)objType;
        }
#endregion

#region 会员管理
        /// <summary>
        /// With path "A.B" the key is "A.B.InsiderCardCatalog". As with every method here, the
        /// returned reference is null when creation fails, so callers must check it before use.
        /// </summary>
        public static IInsiderCardCatalog CreateInsiderCardCatalog()
        {
            string ClassNamespace = path + ".InsiderCardCatalog";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderCardCatalog)objType;
        }
        public static IInsiderIntegralRule CreateInsiderIntegralRule()
        {
            string ClassNamespace = path + ".InsiderIntegralRule";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderIntegralRule)objType;
        }
        public static IInsiderIntegral CreateInsiderIntegral()
        {
            string ClassNamespace = path + ".InsiderIntegral";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderIntegral)objType;
        }
        /// <summary>
        /// Casting a null object to IInsider succeeds, so a failed creation shows up only when the
        /// caller first uses the returned reference.
        /// </summary>
        public static IInsider CreateInsider()
        {
            string ClassNamespace = path + ".Insider";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsider)objType;
        }
        public static IInsiderPhoto CreateInsiderPhoto()
        {
            string ClassNamespace = path + ".InsiderPhoto";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderPhoto)objType;
        }
        public static IInsiderAttachCard CreateInsiderAttachCard()
        {
            string ClassNamespace = path + ".InsiderAttachCard";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderAttachCard)objType;
        }
        /// <summary>
        /// Customer is resolved from the same path as the Insider classes, so all of them must live
        /// in the one assembly named by path.
        /// </summary>
        public static ICustomer CreateCustomer()
        {
            string ClassNamespace = path + ".Customer";
            object objType = CreateObject(path, ClassNamespace);

            return (ICustomer)objType;
        }
        public static IInsiderArea CreateInsiderArea()
        {
            string ClassNamespace = path + ".InsiderArea";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderArea)objType;
        }
        public static IInsiderSource CreateInsiderSource()
        {
            string ClassNamespace = path + ".InsiderSource";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderSource)objType;
        }
        public static IInsiderIntegralConsume CreateInsiderIntegralConsume()
        {
            string ClassNamespace = path + ".InsiderIntegralConsume";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderIntegralConsume)objType;
        }
        public static IInsiderIntegralConsumeWare CreateInsiderIntegralConsumeWare()
        {
            string ClassNamespace = path + ".InsiderIntegralConsumeWare";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderIntegralConsumeWare)objType;
        }
        public static IInsiderPresent CreateInsiderPresent()
        {
            string ClassNamespace = path + ".InsiderPresent";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderPresent)objType;
        }
        public static IInsiderCardChange CreateInsiderCardChange()
        {
            string ClassNamespace = path + ".InsiderCardChange";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderCardChange)objType;
        }
        public static IInsiderCardLost CreateInsiderCardLost()
        {
            string ClassNamespace = path + ".InsiderCardLost";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderCardLost)objType;
        }
        public static IInsiderIntegralEdit CreateInsiderIntegralEdit()
        {
            string ClassNamespace = path + ".InsiderIntegralEdit";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderIntegralEdit)objType;
        }
        public static IInsiderOldConsumeHistory CreateInsiderOldConsumeHistory()
        {
            string ClassNamespace = path + ".InsiderOldConsumeHistory";
            object objType = CreateObject(path, ClassNamespace);

            return (IInsiderOldConsumeHistory)objType;
        }
#endregion
#region 员工管理
        public static IEmployeeHeadship CreateEmployeeHeadship()
        {
            string ClassNamespace = path + ".EmployeeHeadship";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployeeHeadship)objType;
        }
        public static IEmployeeWageItem CreateEmployeeWageItem()
        {
            string ClassNamespace = path + ".EmployeeWageItem";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployeeWageItem)objType;
        }
        public static IEmployee CreateEmployee()
        {
            string ClassNamespace = path + ".Employee";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployee)objType;
        }
        public static IEmployeeDifferCard CreateEmployeeDifferCard()
        {
            string ClassNamespace = path + ".EmployeeDifferCard";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployeeDifferCard)objType;
        }
        /// <summary>
        /// CacheKey doubles as the Hashtable key, so DataCache holds at most one object per full
        /// type name across all of DataAccess.
        /// </summary>
        public static IDeductSetupDesignerAndArt CreateDeductSetupDesignerAndArt()
        {
            string ClassNamespace = path + ".DeductSetupDesignerAndArt";
            object objType = CreateObject(path, ClassNamespace);

            return (IDeductSetupDesignerAndArt)objType;
        }
        public static IDeductSetupMakeOrderAmount CreateDeductSetupMakeOrderAmount()
        {
            string ClassNamespace = path + ".DeductSetupMakeOrderAmount";
            object objType = CreateObject(path, ClassNamespace);

            return (IDeductSetupMakeOrderAmount)objType;
        }
        public static IDeductSetupShopDepartment CreateDeductSetupShopDepartment()
        {
            string ClassNamespace = path + ".DeductSetupShopDepartment";
            object objType = CreateObject(path, ClassNamespace);

            return (IDeductSetupShopDepartment)objType;
        }
        public static IDeductSetupSingleOrder CreateDeductSetupSingleOrder()
        {
            string ClassNamespace = path + ".DeductSetupSingleOrder";
            object objType = CreateObject(path, ClassNamespace);

            return (IDeductSetupSingleOrder)objType;
        }
        public static IEmployeeDeductStat CreateEmployeeDeductStat()
        {
            string ClassNamespace = path + ".EmployeeDeductStat";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployeeDeductStat)objType;
        }
         public static IEmployeeHortatePunish CreateEmployeeHortatePunish()
        {
            string ClassNamespace = path + ".EmployeeHortatePunish";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployeeHortatePunish)objType;
        }
        public static IEmployeeMonthWage CreateEmployeeMonthWage()
        {
            string ClassNamespace = path + ".EmployeeMonthWage";
            object objType = CreateObject(path, ClassNamespace);

            return (IEmployeeMonthWage)objType;
        }
#endregion
#region 组合订单
        /// <summary>
        /// Objects from different Create methods are independent instances; SuiteOrder and
        /// SuiteOrderDetail share nothing through this factory apart from the assembly they were
        /// loaded from.
        /// </summary>
        public static ISuiteOrder CreateSuiteOrder()
        {
            string ClassNamespace = path + ".SuiteOrder";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrder)objType;
        }
        public static ISuiteOrderDetail CreateSuiteOrderDetail()
        {
            string ClassNamespace = path + ".SuiteOrderDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderDetail)objType;
        }
        public static ISuiteOrderShoot CreateSuiteOrderShoot()
        {
            string ClassNamespace = path + ".SuiteOrderShoot";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderShoot)objType;
        }
        public static ISuiteOrderShootDetail CreateSuiteOrderShootDetail()
        {
            string ClassNamespace = path + ".SuiteOrderShootDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderShootDetail)objType;
        }
        public static ISuiteOrderShootTwiceConsume CreateSuiteOrderShootTwiceConsume()
        {
            string ClassNamespace = path + ".SuiteOrderShootTwiceConsume";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderShootTwiceConsume)objType;
        }
        public static ISuiteOrderChoose CreateSuiteOrderChoose()
        {
            string ClassNamespace = path + ".SuiteOrderChoose";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderChoose)objType;
        }
        public static ISuiteOrderChooseDetail CreateSuiteOrderChooseDetail()
        {
            string ClassNamespace = path + ".SuiteOrderChooseDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderChooseDetail)objType;
        }
        public static ISuiteOrderChooseTwiceConsume CreateSuiteOrderChooseTwiceConsume()
        {
            string ClassNamespace = path + ".SuiteOrderChooseTwiceConsume";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderChooseTwiceConsume)objType;
        }
        /// <summary>
        /// A failure for one type, such as a missing SuiteOrderFinal class, does not affect others,
        /// because each key is created and cached on its own.
        /// </summary>
        public static ISuiteOrderFinal CreateSuiteOrderFinal()
        {
            string ClassNamespace = path + ".SuiteOrderFinal";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderFinal)objType;
        }
        public static ISuiteOrderFinalDetail CreateSuiteOrderFinalDetail()
        {
            string ClassNamespace = path + ".SuiteOrderFinalDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderFinalDetail)objType;
        }
        public static ISuiteOrderFinalTwiceConsume CreateSuiteOrderFinalTwiceConsume()
        {
            string ClassNamespace = path + ".SuiteOrderFinalTwiceConsume";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderFinalTwiceConsume)objType;
        }
        public static ISuiteOrderMarkNode CreateSuiteOrderMarkNode()
        {
            string ClassNamespace = path + ".SuiteOrderMarkNode";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderMarkNode)objType;
        }
        public static ISuiteOrderMarkNodeAlbumWare CreateSuiteOrderMarkNodeAlbumWare()
        {
            string ClassNamespace = path + ".SuiteOrderMarkNodeAlbumWare";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderMarkNodeAlbumWare)objType;
        }
        public static ISuiteOrderMarkNodeOtherWare CreateSuiteOrderMarkNodeOtherWare()
        {
            string ClassNamespace = path + ".SuiteOrderMarkNodeOtherWare";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderMarkNodeOtherWare)objType;
        }
        public static ISuiteOrderTakeGood CreateSuiteOrderTakeGood()
        {
            string ClassNamespace = path + ".SuiteOrderTakeGood";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderTakeGood)objType;
        }
        public static ISuiteOrderTakeGoodAlbumWare CreateSuiteOrderTakeGoodAlbumWare()
        {
            string ClassNamespace = path + ".SuiteOrderTakeGoodAlbumWare";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderTakeGoodAlbumWare)objType;
        }
        public static ISuiteOrderTakeGoodOtherWare CreateSuiteOrderTakeGoodOtherWare()
        {
            string ClassNamespace = path + ".SuiteOrderTakeGoodOtherWare";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderTakeGoodOtherWare)objType;
        }
        /// <summary>
        /// A missing class yields null instead of an exception, so a class name that does not match
        /// this suffix goes unnoticed until the caller dereferences the result.
        /// </summary>
        public static ISuiteOrderBack CreateSuiteOrderBack()
        {
            string ClassNamespace = path + ".SuiteOrderBack";
            object objType = CreateObject(path, ClassNamespace);

            return (ISuiteOrderBack)objType;
        }
#endregion
#region 系统设置
        /// <summary>
        /// Types in this group are found under the same path as all the others; no separate
        /// assembly is chosen per group.
        /// </summary>
        public static IShootOutPhoto CreateShootOutPhoto()
        {
            string ClassNamespace = path + ".ShootOutPhoto";
            object objType = CreateObject(path, ClassNamespace);

            return (IShootOutPhoto)objType;
        }
        public static IFinalType CreateFinalType()
        {
            string ClassNamespace = path + ".FinalType";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinalType)objType;
        }
        public static ITakeGoodType CreateTakeGoodType()
        {
            string ClassNamespace = path + ".TakeGoodType";
            object objType = CreateObject(path, ClassNamespace);

            return (ITakeGoodType)objType;
        }
        public static IEditPicType CreateEditPicType()
        {
            string ClassNamespace = path + ".EditPicType";
            object objType = CreateObject(path, ClassNamespace);

            return (IEditPicType)objType;
        }
        public static IEveningTurnForeground CreateEveningTurnForeground()
        {
            string ClassNamespace = path + ".EveningTurnForeground";
            object objType = CreateObject(path, ClassNamespace);

            return (IEveningTurnForeground)objType;
        }
#endregion
#region 外发商品
        /// <summary>
        /// Like every method here, this takes no arguments and reads only the static path, so its
        /// result depends on global state set elsewhere.
        /// </summary>
        public static IOutsideSendWare CreateOutsideSendWare()
        {
            string ClassNamespace = path + ".OutsideSendWare";
            object objType = CreateObject(path, ClassNamespace);

            return (IOutsideSendWare)objType;
        }
#endregion
#region 单个订单
        /// <summary>
        /// Calling this before path is assigned returns null. Setting path later lets a subsequent
        /// call succeed, because the failed result never counts as a cache hit.
        /// </summary>
        public static ISingleOrder CreateSingleOrder()
        {
            string ClassNamespace = path + ".SingleOrder";
            object objType = CreateObject(path, ClassNamespace);

            return (ISingleOrder)objType;
        }
        public static ISingleOrderDetail CreateSingleOrderDetail()
        {
            string ClassNamespace = path + ".SingleOrderDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (ISingleOrderDetail)objType;
        }
        public static ISingleOrderTakeGood CreateSingleOrderTakeGood()
        {
            string ClassNamespace = path + ".SingleOrderTakeGood";
            object objType = CreateObject(path, ClassNamespace);

            return (ISingleOrderTakeGood)objType;
        }
        public static ISingleOrderTakeGoodDetail CreateSingleOrderTakeGoodDetail()
        {
            string ClassNamespace = path + ".SingleOrderTakeGoodDetail";
            object objType = CreateObject(path, ClassNamespace);

            return (ISingleOrderTakeGoodDetail)objType;
        }

#endregion
#region 财务
        /// <summary>
        /// Finance objects are built lazily: nothing is loaded until a Create method is first
        /// called.
        /// </summary>
        public static IFinanceMainMoneyIn CreateFinanceMainMoneyIn()
        {
            string ClassNamespace = path + ".FinanceMainMoneyIn";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceMainMoneyIn)objType;
        }
        public static IFinanceMainMoneyOut CreateFinanceMainMoneyOut()
        {
            string ClassNamespace = path + ".FinanceMainMoneyOut";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceMainMoneyOut)objType;
        }
        public static IFinanceMoneyBackCause CreateFinanceMoneyBackCause()
        {
            string ClassNamespace = path + ".FinanceMoneyBackCause";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceMoneyBackCause)objType;
        }
        public static IFinanceMoneyInType CreateFinanceMoneyInType()
        {
            string ClassNamespace = path + ".FinanceMoneyInType";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceMoneyInType)objType;
        }
        public static IFinanceMoneyPayType CreateFinanceMoneyPayType()
        {
            string ClassNamespace = path + ".FinanceMoneyPayType";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceMoneyPayType)objType;
        }
        public static IFinanceCommonMoneyIn CreateFinanceCommonMoneyIn()
        {
            string ClassNamespace = path + ".FinanceCommonMoneyIn";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceCommonMoneyIn)objType;
        }
        public static IFinanceCommonMoneyOut CreateFinanceCommonMoneyOut()
        {
            string ClassNamespace = path + ".FinanceCommonMoneyOut";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceCommonMoneyOut)objType;
        }
        /// <summary>
        /// For path "A.B", a successful call caches one object under "A.B.FinanceSettle". DataCache
        /// then holds one entry per distinct suffix requested so far under each path used.
        /// </summary>
        public static IFinanceSettle CreateFinanceSettle()
        {
            string ClassNamespace = path + ".FinanceSettle";
            object objType = CreateObject(path, ClassNamespace);

            return (IFinanceSettle)objType;
        }


#endregion
#region 店内调查
        public static ISurveyBasicData CreateSurveyBasicData()
        {
            string ClassNamespace = path + ".SurveyBasicData";
            object objType = CreateObject(path, ClassNamespace);

            return (ISurveyBasicData)objType;
        }
        public static ISurveyCustomerIdea CreateSurveyCustomerIdea()
        {
            string ClassNamespace = path + ".SurveyCustomerIdea";
            object objType = CreateObject(path, ClassNamespace);

            return (ISurveyCustomerIdea)objType;
        }
        public static ISurveyForComeinResult CreateSurveyForComeinResult()
        {
            string ClassNamespace = path + ".SurveyForComeinResult";
            object objType = CreateObject(path, ClassNamespace);

            return (ISurveyForComeinResult)objType;
        }
        public static ISurveyForEmployeeResult CreateSurveyForEmployeeResult()
        {
            string ClassNamespace = path + ".SurveyForEmployeeResult";
            object objType = CreateObject(path, ClassNamespace);

            return (ISurveyForEmployeeResult)objType;
        }
#endregion
#region 统计
        /// <summary>
        /// Like the others, this returns the shared cached IStat instance, or null when the
        /// assembly or class cannot be loaded or constructed.
        /// </summary>
        public static IStat CreateStat()
        {
            string ClassNamespace = path + ".Stat";
            object objType = CreateObject(path, ClassNamespace);

            return (IStat)objType;
        }
#endregion
    }
}
