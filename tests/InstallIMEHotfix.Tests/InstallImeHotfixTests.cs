/*
 * Runs the IME hotfix installer through ImeHotfixSetup.Program.Run with an empty temp folder as
 * its source, and passes when AfterInstall fires, meaning the install finished without asking.
 */
using System;
using System.Collections;
using System.Configuration.Install;
using System.IO;
using Xunit;

namespace InstallIMEHotfix.Tests
{
    public class InstallImeHotfixTests
    {
        /// <summary>安装源文件夹里没有补丁: 安装后的检查 (两个注册表项都没有) 走完，不询问，Install 完成</summary>
        [Fact]
        public void InstallFromAFolderWithoutThePatchCompletesWithoutAsking()
        {
            string dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ime" + Guid.NewGuid().ToString("N"))).FullName;
            InstallImeHotfix installer = new InstallImeHotfix { Context = new InstallContext() };
            // An empty source folder holds no patch, so the install takes the no-patch path.
            installer.Context.Parameters["sourcedir"] = dir;
            bool checkDone = false;
            installer.AfterInstall += (sender, e) => checkDone = true;

            ImeHotfixSetup.Program.Run(installer, new Hashtable());

            Assert.True(checkDone);
            // Delete without recursion works only because the folder is still empty.
            Directory.Delete(dir);
        }
    }
}
