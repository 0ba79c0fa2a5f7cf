' The program's own data layer (GetDateSet / RunCommSql) over its SOAP client to the data host.
Public Class DataHostTests
    <Fact>
    Public Sub RowWrittenByRunCommSqlIsReadBackByGetDateSet()
        ProgramSession.Start()
        Assert.True(RunCommSql("INSERT INTO TR_Config (Chain_No,Item_Name,Item_Value) VALUES ('001','测试项','甲''乙')", False))
        Dim objDS As DataSet = GetDateSet("SELECT TOP 1 Item_Value FROM TR_Config WHERE Chain_No='001' AND Item_Name='测试项'", False)
        Assert.Equal("甲'乙", objDS.Tables(0).Rows(0)("Item_Value").ToString())
    End Sub

    <Fact>
    Public Sub UpdateWithoutWhereIsRefusedBeforeItIsSent()
        ProgramSession.Start()
        ProgramSession.Messages.Clear()
        Assert.False(RunCommSql("UPDATE TR_Config SET Item_Value='x'"))
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("没有包含条件语句"))
        Assert.Equal(0, GetDateSet("SELECT Item_Value FROM TR_Config WHERE Item_Value='x'", False).Tables(0).Rows.Count)
    End Sub
End Class
