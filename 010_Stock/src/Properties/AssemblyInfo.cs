using System.Runtime.CompilerServices;

// 测试项目调用窗体的内部成员
[assembly: InternalsVisibleTo("Stock.Tests")]
