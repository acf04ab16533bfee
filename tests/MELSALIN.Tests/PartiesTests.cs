/*
 * Checks supplier balances against the shared database. One test seeds dated money rows for a new
 * supplier and reads its balance as of a day. The other nets a supplier against a customer of the
 * same name.
 */
using System;
using MELSALIN.BLL;
using Xunit;

namespace MELSALIN.Tests
{
    [Collection("db")]
    public class PartiesTests
    {
        public PartiesTests(DbFixture fixture)
        {
        }

        [Fact]
        public void OpeningBalanceIsTheStoredBalanceLessOwedAndRefundsPlusPaymentsAndReturnsFromTheDateOn()
        {
            Provide provides = new Provide();
            string provideID = provides.GetMaxId();
            provides.Add(new Model.Provide { ProvideID = provideID, ProvideName = "期初供应商" + provideID, ShouldPay = 200m });
            ProvideMoney money = new ProvideMoney();
            decimal[] amounts = { 100m, 30m, 10m, 5m };
            for (int type = 0; type < 4; type++)
            {
                // Type i gets amounts[i] and is dated 1 June plus i days, so all four rows fall on
                // or after the cut-off date.
                money.Add(new Model.ProvideMoney { ID = money.GetMaxID(), OrderID = "CF" + type, ProvideID = provideID, MoneyDate = new DateTime(2024, 6, 1 + type), Money = amounts[type], OrderType = type });
            }
            // This row is dated the day before the cut-off, so its 1000 must not count.
            money.Add(new Model.ProvideMoney { ID = money.GetMaxID(), OrderID = "CK9", ProvideID = provideID, MoneyDate = new DateTime(2024, 5, 31), Money = 1000m, OrderType = 0 });

            // 135 is 200 − 100 − 5 + 30 + 10, with types 0 and 3 taken off and types 1 and 2
            // added.
            Assert.Equal(135m, money.GetEndDateShouldPay("2024-06-01", provideID));
        }

        [Fact]
        public void BalancesNetASupplierAgainstTheCustomerOfTheSameName()
        {
            // Ticks keep the name unique, so the by-name lookups below see only the two rows made
            // here.
            string name = "往来单位" + DateTime.Now.Ticks;
            Provide provides = new Provide();
            provides.Add(new Model.Provide { ProvideID = provides.GetMaxId(), ProvideName = name, ShouldPay = 500m });
            Customer customers = new Customer();
            customers.Add(new Model.Customer { CustomerID = customers.GetMaxId(), CustomerName = name, ShouldReceipt = 200m });

            // Each side nets against the other: 500 − 200 = 300 to pay and 200 − 500 = −300 to
            // receive.
            Assert.Equal(300m, provides.GetShouldPay(name));
            Assert.Equal(-300m, customers.GetShouldReceipt(name));
        }
    }
}
