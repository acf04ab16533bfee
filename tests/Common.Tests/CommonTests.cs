/*
 * Tests helpers from MELSALIN.Common that need no database: the MD5 password digest, saving and
 * reading an XML setting, solar and lunar date conversion, the Chinese calendar text for a day,
 * and writing an amount of money in Chinese capital numerals. Each test builds its own input; only
 * the settings test touches the disk, in a temp folder it deletes afterwards.
 */
using System.IO;
using MELSALIN.Common;
using Xunit;

namespace Common.Tests
{
    public class CommonTests
    {
        [Fact]
        public void Md5Encrypt_GivesThePasswordDigestTheUsersTableStores()
        {
            // 002 Shop.Add stores Md5Encrypt("123456") as the new shop user's password; Users.Login compares the same way.
            Assert.Equal("E10ADC3949BA59ABBE56E057F20F883E", StringPlus.Md5Encrypt("123456"));
        }

        [Fact]
        public void ProgramSetting_SavedKeyIsReadBackByANewInstance()
        {
            // GetRandomFileName names a folder that does not exist yet, so Save has to create it;
            // the last line deletes that folder together with the file.
            string file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "setting.xml");
            ProgramSetting setting = new ProgramSetting(file, "Setting");
            setting.AddKey("Conn", "Server", "服务器一");
            setting.Save();

            // A second instance reads the file rather than the first instance's memory, so this
            // checks what Save wrote.
            Assert.Equal("服务器一", new ProgramSetting(file, "Setting").ReadKey("Conn", "Server", ""));
            Directory.Delete(Path.GetDirectoryName(file), true);
        }

        [Fact]
        public void DateConvert_SolarToLunar_MonthAfterALeapMonth()
        {
            // 2023 has a leap second month; 2023-04-20 is the first day of the third lunar month.
            Assert.Equal("2023-03-01", DateConvert.公历2农历("2023-04-20"));
        }

        [Fact]
        public void DateConvert_LunarToSolar_NewYear()
        {
            Assert.Equal("2024-02-10", DateConvert.农历2公历("2024-01-01"));
        }

        [Fact]
        public void DateConvert_DateOverload_OutOfRangeGivesPlaceholder()
        {
            // 1800 lies outside the range the converter handles, and the DateTime overload returns
            // this placeholder instead of a date.
            Assert.Equal("____-__-__", DateConvert.公历2农历(new System.DateTime(1800, 1, 1)));
        }

        [Fact]
        public void ChineseCalender_LastYearOfTheTableStartsAtItsNewYear()
        {
            // 2011 的正月初一是公历 2 月 3 日
            Assert.Equal("2011正初一", ChineseCalenderInf.GetChineseCalender(new System.DateTime(2011, 2, 3)));
            Assert.Equal("2011五十四", ChineseCalenderInf.GetChineseCalender(new System.DateTime(2011, 6, 15)));
        }

        [Fact]
        public void ChineseCalender_LeapMonthAndTheMonthsAfterItKeepTheirOwnLength()
        {
            // 1952 年五月 29 天，闰五月 30 天（公历 6 月 22 日至 7 月 21 日）
            Assert.Equal("1952五三十", ChineseCalenderInf.GetChineseCalender(new System.DateTime(1952, 7, 21)));
            // 1998 年闰五月之后的六月 30 天，公历 8 月 21 日是六月三十
            Assert.Equal("1998六三十", ChineseCalenderInf.GetChineseCalender(new System.DateTime(1998, 8, 21)));
        }

        [Fact]
        public void ConvertMoneyToUpper_ZerosInsideTheAmount()
        {
            // 123.45 has no zero digits, so every unit from hundreds down to fen appears.
            Assert.Equal("壹佰贰拾叁元肆角伍分", StringPlus.ConvertMoneyToUpper(123.45m));
            Assert.Equal("壹仟零伍元整", StringPlus.ConvertMoneyToUpper(1005m));
            // The gaps in 10010000.05 become one 零 between 壹仟 and 壹万 and one before 伍分, where the
            // jiao digit is zero.
            Assert.Equal("壹仟零壹万元零伍分", StringPlus.ConvertMoneyToUpper(10010000.05m));
            Assert.Equal("壹佰万零壹拾元伍角整", StringPlus.ConvertMoneyToUpper(1000010.5m));
        }
    }
}
