using System;
using System.Collections;
using System.Configuration.Install;
using System.Reflection;

namespace ImeHotfixSetup
{
    /// <summary>
    /// 示例：做安装程序的那一部分——把命令行给出的安装源文件夹作为 sourcedir 参数交给 InstallIMEHotfix.InstallImeHotfix，
    /// 运行 Install；安装后事件检查输入法补丁的两个注册表项，文件夹里有补丁时询问是否安装
    /// </summary>
    public static class Program
    {
        [STAThread]
        private static void Main(string[] args)
        {
            InstallIMEHotfix.InstallImeHotfix installer = new InstallIMEHotfix.InstallImeHotfix();
            installer.Context = new InstallContext();
            installer.Context.Parameters["sourcedir"] = args[0];
            Run(installer, new Hashtable());
            Console.WriteLine("Install 完成");
        }

        /// <summary>
        /// Install with its BeforeInstall and AfterInstall events. Mono's Installer.Install raises neither (its
        /// installutil raises them around Install), so under Mono the host does the same here.
        /// </summary>
        public static void Run(Installer installer, IDictionary state)
        {
            if (Type.GetType("Mono.Runtime") == null)
            {
                installer.Install(state);
                return;
            }
            Raise(installer, "OnBeforeInstall", state);
            installer.Install(state);
            Raise(installer, "OnAfterInstall", state);
        }

        private static void Raise(Installer installer, string method, IDictionary state)
        {
            try
            {
                typeof(Installer).GetMethod(method, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(installer, new object[] { state });
            }
            catch (TargetInvocationException ex)
            {
                throw ex.InnerException;
            }
        }
    }
}
