/*
 * Runs after the installer finishes: it checks the local machine registry for a .NET Framework 2.0
 * SP1 key, then for the KB925488 update key, and only when both are absent offers to apply the
 * patch file found under the install source folder by starting msiexec. The constructor must call
 * InitializeComponent, or the AfterInstall handler is never attached.
 */
using System;
using System.ComponentModel;
using System.Configuration;
using System.Configuration.Install;
using System.Windows.Forms;
using System.Diagnostics;
using Microsoft.Win32;
using System.IO;

namespace InstallIMEHotfix
{
	/// <summary>
	/// 安装输入法补丁
	/// </summary>
	[RunInstaller(true)]
	public class InstallImeHotfix : Installer
	{
		private System.ComponentModel.IContainer components = null;
		/// <summary>
		/// 构造函数
		/// </summary>
		public InstallImeHotfix()
		{
			InitializeComponent();
		}

		/// <summary>
		/// 检测是否安装.Net FrameWork 2.0 SP1或输入法补丁，如果都没有则提示安装输入法补丁。
		/// </summary>
		private void InstallImeHotfix_AfterInstall(object sender, InstallEventArgs e)
		{
			RegistryKey Fk = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\.NETFramework\\v2.0 SP1", false);
			if (Fk == null)
			{
				RegistryKey Ik = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Updates\\Microsoft .NET Framework 2.0\\KB925488", false);
				if (Ik == null)
				{
					string ReDir = Context.Parameters["sourcedir"].Trim();
					// Adds a trailing backslash so the folder joins cleanly, e.g. "D:\Setup"
					// becomes "D:\Setup\" before the patch folder name.
					if (!ReDir.EndsWith("\\"))
					{
						ReDir = ReDir + "\\";
					}
					string IFileName = String.Format("{0}输入法补丁\\NDP20-KB925488-X86.msp", ReDir);
					// /p applies the patch file, /quiet hides the msiexec UI, and /promptrestart
					// asks the user before any restart.
					string IParam = String.Format("/p \"{0}\" /quiet /promptrestart", IFileName);
					// The file check runs first, so the user is asked only when the patch is
					// present.
					if ((File.Exists(IFileName)) && (MessageBox.Show("安装程序检测到你的系统没有安装.Net输入法补丁,是否立即安装？", "安装", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes))
					{
						try
						{							
							Process process = new Process();
							process.StartInfo.FileName = Environment.SystemDirectory + "\\msiexec.exe";
							process.StartInfo.Arguments = IParam;
							// No wait follows, so the installer carries on while msiexec runs.
							process.Start();							
						}
						catch (Exception ex)
						{
							MessageBox.Show("安装.Net输入法补丁时遇到错误，错误描述:" + ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Hand);
						}
					}
				}
			}
		}

	
		/// <summary>
		///  清理所有正在使用的资源。
		/// </summary>
		/// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// 初始化组件事件
		/// </summary>
		private void InitializeComponent()
		{
			this.AfterInstall += new System.Configuration.Install.InstallEventHandler(InstallImeHotfix_AfterInstall);
		}
	}
}
