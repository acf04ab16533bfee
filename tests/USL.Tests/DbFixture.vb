Imports TestSupport

''' <summary>
''' 整个测试程序集共用一个新建的 YSYF 替身数据库 (DbHelperSQL.connectionString 是静态字段，
''' 所以用数据库的测试都在 "db" 集合里逐个运行)。
''' </summary>
Public Class DbFixture
    Implements IDisposable

    Public ReadOnly Database As StandInDatabase = StandInDatabase.Start()

    Public Sub Dispose() Implements IDisposable.Dispose
        Database.Dispose()
    End Sub
End Class

<CollectionDefinition("db")>
Public Class DbCollection
    Implements ICollectionFixture(Of DbFixture)
End Class
