Public Class LordaniaTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' Clicks link Index of a panel as a user's click on its LinkLabel does.
    ''' </summary>
    Public Shared Sub Click(ByVal Panel As Lordania.Tools, ByVal Index As Integer)
        Dim Label As LinkLabel = Panel.Controls.Find("LinkLabel" & Index, True)(0)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Flags).Invoke(Label, {New LinkLabelLinkClickedEventArgs(Label.Links(0))})
    End Sub

    ''' <summary>
    ''' The README's example: captions and images show on the strip and links, Link(i) enables
    ''' link i, a click raises its number, and Up rolls the links up, raising Roll until it stops.
    ''' </summary>
    <Fact>
    Public Sub ToolsShowsItsLinksAndRollsUp()
        Ui.Run(Sub()
                   Dim Clicked As New List(Of Integer), Levels As New List(Of Integer)
                   Dim Picture As New Drawing.Bitmap(16, 16)
                   Dim Panel As New Lordania.Tools
                   Panel.TitleCaption = "常用工具"
                   Panel.Text1 = "新增记录"
                   Panel.Image1 = Picture
                   Panel.Link(2) = False
                   AddHandler Panel.LinkClicked, Sub(Index) Clicked.Add(Index)
                   AddHandler Panel.Roll, Sub(Level) Levels.Add(Level)
                   Panel.RollSpeed = 6
                   Dim Box As Control = Panel.Controls("Panel1"), Start As Integer = Box.Top
                   Panel.Up()
                   Ui.Pump(1500)
                   Assert.Equal("常用工具", CType(Panel.Controls("ToolStr1"), ToolStrip).Items("ToolStripLab").Text)
                   Assert.Equal("新增记录", Panel.Controls.Find("LinkLabel1", True)(0).Text)
                   Assert.Same(Picture, CType(Panel.Controls.Find("LinkLabel1", True)(0), LinkLabel).Image)
                   Assert.False(Panel.Link(2))
                   Assert.False(Panel.Controls.Find("LinkLabel2", True)(0).Enabled)
                   Click(Panel, 1)
                   Click(Panel, 4)
                   Assert.Equal({1, 4}, Clicked)
                   Assert.InRange(Box.Top, -115, -110)
                   Assert.Equal((Start - Box.Top) \ 6, Levels.Count)
                   Assert.Equal(Box.Top + Box.Height, Levels.Last())
               End Sub)
    End Sub

    ''' <summary>
    ''' Down rolls the panel back to where it started; the speed sets the steps; IsRoll shows the
    ''' button that rolls up (True) or down (False).
    ''' </summary>
    <Fact>
    Public Sub DownRollsBackAtTheGivenSpeedAndIsRollSwapsTheButtons()
        Ui.Run(Sub()
                   Dim Levels As New List(Of Integer)
                   Dim Panel As New Lordania.Tools With {.RollSpeed = 23}
                   Dim Strip As ToolStrip = Panel.Controls("ToolStr1")
                   Dim Box As Control = Panel.Controls("Panel1"), Start As Integer = Box.Top
                   AddHandler Panel.Roll, Sub(Level) Levels.Add(Level)
                   Panel.Up()
                   Ui.Pump(1000)
                   Assert.Equal(6, Levels.Count)
                   Panel.Down()
                   Ui.Pump(1000)
                   Assert.Equal(12, Levels.Count)
                   Assert.Equal(Start + Box.Height, Levels.Last())
                   Assert.Equal(Start, Box.Top)
                   Assert.True(Panel.IsRoll)
                   Panel.IsRoll = False
                   Assert.False(Strip.Items("ToolStrip1A").Available)
                   Assert.True(Strip.Items("ToolStrip1B").Available)
                   Assert.Equal(Start, Box.Top)
               End Sub)
    End Sub

    ''' <summary>
    ''' The expiry notice stays: loading the panel shows it and hides the links.
    ''' </summary>
    <Fact>
    Public Sub LoadShowsTheExpiryNoticeAndHidesTheLinks()
        Ui.Run(Sub()
                   Dim Host As New Form, Panel As New Lordania.Tools
                   Host.Controls.Add(Panel)
                   Dim Messages As List(Of String) = Ui.Answer(Sub()
                                                                   Host.Show()
                                                                   Ui.Pump()
                                                               End Sub)
                   Assert.Equal({"由于软件过期，请注册！"}, Messages)
                   Assert.False(Panel.Controls("Panel1").Visible)
               End Sub)
    End Sub
End Class
