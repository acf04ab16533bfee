/*
 * Exercises the trial-period and per-day use checks on the record that Users.GetModel returns.
 * Also checks that a serial stored for this computer is not taken as registration.
 */
using System;
using MELSALIN.BLL;
using Xunit;

namespace MELSALIN.Tests
{
    [Collection("db")]
    public class UsersTests
    {
        public UsersTests(DbFixture fixture)
        {
        }

        [Fact]
        public void TrialRunsFromFirstUseAndLimitsUsesPerDay()
        {
            Users users = new Users();
            // Expects a database where no setup date has been written yet.
            Assert.True(users.WhetherFirstUse());

            // 与启动画面第一次使用时相同:安装日期为昨天
            Model.Users model = users.GetModel();
            model.SetupDate = DateTime.Now.Date.AddDays(-1);
            model.TryDate = DateTime.Now.Date;
            model.TodayTryTimes = 0;
            users.Update(model);
            Assert.False(users.WhetherFirstUse());
            // Setup was one day ago, so 29 of the 30 trial days remain.
            Assert.Equal(29, users.RemainDays(30));
            Assert.False(users.WhetherUseTimeOver(30));

            model.TodayTryTimes = 30;
            users.Update(model);
            // Thirty uses on today's try date reach the limit of 30.
            Assert.True(users.WhetherUseTimeOver(30));

            model.TryDate = DateTime.Now.Date.AddDays(-1);
            users.Update(model);
            // The count now belongs to yesterday, so it no longer counts against today's limit.
            Assert.False(users.WhetherUseTimeOver(30));

            model.SetupDate = DateTime.Now.Date.AddDays(-31);
            users.Update(model);
            // Thirty-one days after setup, a 30-day trial has run out.
            Assert.True(users.RemainDays(30) <= 0);
        }

        [Fact]
        public void AWrongSerialIsNotRegistered()
        {
            Users users = new Users();
            string computerID = users.GetComputerID();
            Assert.False(users.WhetherReg("REG_KEY_PLACEHOLDER"));

            new ClientParameter().Add(new Model.ClientParameter { ComputerID = computerID, RegisterID = "00000-00000-00000-00000" });

            Assert.False(users.WhetherReg("REG_KEY_PLACEHOLDER"));
            // The row is removed only when the assertions pass; a failure leaves it behind.
            new ClientParameter().Delete(computerID);
        }
    }
}
