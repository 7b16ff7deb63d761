Imports cylalin

Public Class MasterDataTests
    <Fact>
    Public Sub MaterialAddSavesThePartAndListsIt()
        Ui.Run(Sub()
                   Access.MaterialInfo.Dispose()
                   Access.MaterialInfo = New Material
                   Access.MaterialInfo.Show()
                   Ui.Pump()
                   Dim Messages As List(Of String) = Ui.Answer(Sub() Access.MaterialInfo.添加AToolStripMenuItem.PerformClick(),
                                                               Sub(Shown)
                                                                   Dim Edit As MaterialEdit = Shown
                                                                   Edit.MaterialName.Text = "刹车片"
                                                                   Edit.InPrice.Text = "12.5"
                                                                   Edit.Button2.PerformClick()
                                                               End Sub)
                   Ui.Pump()
                   Assert.Equal("添加配件材料信息成功！", Messages(1))
                   Assert.Equal("刹车片", Access.MaterialInfo.ListView1.Items(0).SubItems(1).Text)
                   Assert.Equal("12.5", Access.MaterialInfo.ListView1.Items(0).SubItems(4).Text)
                   Ui.Pick(Access.MaterialInfo.ListView1, 0)
                   Assert.Equal("刹车片", Access.MaterialInfo.MaterialName.Text)
                   Messages = Ui.Answer(Sub() Access.MaterialInfo.删除DToolStripMenuItem.PerformClick(), AddressOf Ui.Yes)
                   Ui.Pump()
                   Assert.Equal(0, Access.MaterialInfo.ListView1.Items.Count)
                   Assert.Equal("0", New Wuming.Operation(Access.Connection.Connect).GetUniqueValue("select count(*) from 配件材料"))
               End Sub)
    End Sub
End Class
