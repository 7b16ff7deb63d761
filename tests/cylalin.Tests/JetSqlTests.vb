''' <summary>
''' The Jet SQL that the screens send, run through Wuming.Operation as they run it. (? parameters
''' bound by position: GuestFind's two in MasterDataTests.FindsOpenTheirScreenAndFilterIt.)
''' </summary>
Public Class JetSqlTests
    <Fact>
    Public Sub JetDeleteAndFindConditionsRunAndLeaveQuotedTextAlone()
        Ui.Run(Sub()
                   Dim Db As New Wuming.Operation(Access.Connection.Connect)
                   Assert.True(Db.InsertRecords("insert into 车型 (名称,说明) values ('轿车','delete * from 车型')"))
                   Assert.True(Db.InsertRecords("insert into 车型 (名称,说明) values ('货车','1=1And 2Tons')"))
                   ' A Find dialog's condition: "1=1" & "And 名称 like ...".
                   Assert.Equal("货车", Db.GetUniqueValue("select 名称 from 车型 where 1=1" & "And 说明 like '%1=1And 2Tons%'"))
                   Assert.Equal("delete * from 车型", Db.GetUniqueValue("select 说明 from 车型 where 名称='轿车'"))
                   ' The screens count deleted rows: 0 means "无法删除记录！".
                   Assert.Equal(1, Db.DeleteRecords("delete * from 车型 where 名称='轿车'"))
                   Assert.Equal(0, Db.DeleteRecords("delete * from 车型 where 名称='轿车'"))
                   Assert.Equal("1=1And 2Tons", Db.GetUniqueValue("select 说明 from 车型"))
               End Sub)
    End Sub
End Class
