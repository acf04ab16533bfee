Imports System.Reflection

' 程序集信息 (相当于 My Project\AssemblyInfo.vb): "关于"窗体从 My.Application.Info 读取这些值，
' 版本与 My.Resources.AppVersion (启动画面) 一致。

<Assembly: AssemblyTitle("示例应收应付管理")>
<Assembly: AssemblyProduct("示例应收应付管理")>
<Assembly: AssemblyCopyright("版权所有 (C) 示例软件 2005-2007")>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
