''' <summary>
''' A user control with a title strip and a panel of four link labels that can slide up out of view
''' and back. Clicking one of two toolstrip items, or calling Up or Down, sets the direction flag
''' and starts Timer1. Each tick of Timer1 moves Panel1 by RollSpeed pixels and raises Roll with the
''' panel's bottom edge, so a host can follow it. Link clicks surface as LinkClicked with an index
''' of 1 to 4, and the default Link indexer enables or disables each label. Title and link captions
''' and images are held in fields and copied into their controls when set.
''' </summary>
Public Class Tools

    ''' <summary>
    ''' Direction of the next roll: True moves Panel1 up and False moves it down. The click handlers
    ''' set it before starting the timer, and the tick flips it when a roll ends.
    ''' </summary>
    Private Key As Boolean = False

    Public Event LinkClicked As LinkClickedEventHandler

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Key Then
            Panel1.Top -= _RollSpeed
            ' Rolling up stops once the panel's top is 110 or more pixels above zero. At the
            ' default speed of 6 starting from a top of 22, this takes 22 ticks and ends at -110;
            ' a speed of 5 would overshoot to -113.
            If Panel1.Top + 110 <= 0 Then
                Timer1.Enabled = False
                Key = False
            End If
        Else
            Panel1.Top += _RollSpeed
            ' Rolling down stops once the top reaches 22 or more, so from -110 at speed 6 it takes
            ' 22 ticks to get back to 22. A speed of 0 never reaches either bound, so the timer
            ' keeps firing.
            If Panel1.Top >= 22 Then
                Timer1.Enabled = False
                Key = True
            End If
        End If
        ' Raised on every tick, including the last one, with the panel's bottom edge, so a
        ' listener can move or resize whatever sits below the panel.
        RaiseEvent Roll(Panel1.Top + Panel1.Height)
    End Sub

    ''' <summary>
    ''' Starts an upward roll and swaps the visible item, so the next click rolls the panel back
    ''' down.
    ''' </summary>
    Private Sub ToolStrip1A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip1A.Click
        Key = True
        Timer1.Enabled = True
        ToolStrip1A.Visible = False
        ToolStrip1B.Visible = True
    End Sub

    Private Sub ToolStrip1B_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip1B.Click
        Key = False
        Timer1.Enabled = True
        ToolStrip1A.Visible = True
        ToolStrip1B.Visible = False
    End Sub

    ''' <summary>
    ''' Up and Down do the same as clicking the matching toolstrip item in code.
    ''' </summary>
    Sub Up()
        ToolStrip1A.PerformClick()
    End Sub
    Sub Down()
        ToolStrip1B.PerformClick()
    End Sub

    Public Delegate Sub LinkClickedEventHandler(ByVal Index As Integer)

    Private _TitleCaption As String = "常用工具　　"
    ''' <summary>
    ''' Each caption and image setter writes the value straight into its control; the getters return
    ''' only the stored field.
    ''' </summary>
    Public Property TitleCaption() As String
        Get
            Return _TitleCaption
        End Get
        Set(ByVal Value As String)
            _TitleCaption = Value
            ToolStripLab.Text = _TitleCaption
        End Set
    End Property

    Private _TitleImage As System.Drawing.Image = Nothing
    Public Property TitleImage() As System.Drawing.Image
        Get
            Return _TitleImage
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _TitleImage = Value
            ToolStripLab.Image = _TitleImage
        End Set
    End Property


    Private _Link1Caption As String = "新增记录"
    Public Property Text1() As String
        Get
            Return _Link1Caption
        End Get
        Set(ByVal Value As String)
            _Link1Caption = Value
            LinkLabel1.Text = _Link1Caption
        End Set
    End Property

    Private _Link1Image As System.Drawing.Image = Nothing
    Public Property Image1() As System.Drawing.Image
        Get
            Return _Link1Image
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _Link1Image = Value
            LinkLabel1.Image = _Link1Image
        End Set
    End Property


    Private _Link2Caption As String = "修改记录"
    Public Property Text2() As String
        Get
            Return _Link2Caption
        End Get
        Set(ByVal Value As String)
            _Link2Caption = Value
            LinkLabel2.Text = _Link2Caption
        End Set
    End Property

    Private _Link2Image As System.Drawing.Image = Nothing
    Public Property Image2() As System.Drawing.Image
        Get
            Return _Link2Image
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _Link2Image = Value
            LinkLabel2.Image = _Link2Image
        End Set
    End Property

    Private _Link3Caption As String = "删除记录"
    Public Property Text3() As String
        Get
            Return _Link3Caption
        End Get
        Set(ByVal Value As String)
            _Link3Caption = Value
            LinkLabel3.Text = _Link3Caption
        End Set
    End Property

    Private _Link3Image As System.Drawing.Image = Nothing
    Public Property Image3() As System.Drawing.Image
        Get
            Return _Link3Image
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _Link3Image = Value
            LinkLabel3.Image = _Link3Image
        End Set
    End Property


    Private _Link4Caption As String = "查找记录"
    Public Property Text4() As String
        Get
            Return _Link4Caption
        End Get
        Set(ByVal Value As String)
            _Link4Caption = Value
            LinkLabel4.Text = _Link4Caption
        End Set
    End Property

    Private _Link4Image As System.Drawing.Image = Nothing
    Public Property Image4() As System.Drawing.Image
        Get
            Return _Link4Image
        End Get
        Set(ByVal Value As System.Drawing.Image)
            _Link4Image = Value
            LinkLabel4.Image = _Link4Image
        End Set
    End Property

    ''' <summary>
    ''' Each label reports its fixed 1-based index, which matches the numbering of the Link indexer.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        RaiseEvent LinkClicked(1)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        RaiseEvent LinkClicked(2)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        RaiseEvent LinkClicked(3)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        RaiseEvent LinkClicked(4)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(Application.StartupPath)
    End Sub

    ''' <summary>
    ''' From the year 2007 on, every load shows a registration message and hides Panel1.
    ''' </summary>
    Private Sub Tools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Now.Year >= 2007 Then
            MsgBox("由于软件过期，请注册！", MsgBoxStyle.Information, "注册")
            Panel1.Visible = False
        End If
    End Sub


    Public Event Roll As RollEventHandler
    Public Delegate Sub RollEventHandler(ByVal Level As Integer)

    ''' <summary>
    ''' These public fields hold each label's enabled state; assigning them directly bypasses the
    ''' indexer and leaves the label unchanged.
    ''' </summary>
    Public Link1State As Boolean = True
    Public Link2State As Boolean = True
    Public Link3State As Boolean = True
    Public Link4State As Boolean = True

    ''' <summary>
    ''' Indexes 1 to 4 map to the matching state field, and the setter also enables or disables that
    ''' label.
    ''' </summary>
    Default Public Property Link(ByVal index As Integer) As Boolean
        Get
            Select Case index
                Case 1
                    Return Link1State
                Case 2
                    Return Link2State
                Case 3
                    Return Link3State
                Case 4
                    Return Link4State
            End Select
            ' Any other index falls through to here, and Nothing converts to False for a Boolean.
            Return Nothing
        End Get
        Set(ByVal value As Boolean)
            ' The setter ignores an index outside 1 to 4.
            If index = 1 Then
                Link1State = value
                LinkLabel1.Enabled = Link1State
            ElseIf index = 2 Then
                Link2State = value
                LinkLabel2.Enabled = Link2State
            ElseIf index = 3 Then
                Link3State = value
                LinkLabel3.Enabled = Link3State
            ElseIf index = 4 Then
                Link4State = value
                LinkLabel4.Enabled = Link4State
            End If
        End Set
    End Property

    Public _IsRoll As Boolean = True
    ''' <summary>
    ''' This only swaps which toolstrip item is shown. It does not move Panel1 or start the timer,
    ''' so the panel's position can disagree with the item offered.
    ''' </summary>
    Public Property IsRoll() As Boolean
        Get
            Return _IsRoll
        End Get
        Set(ByVal Value As Boolean)
            _IsRoll = Value
            Me.ToolStrip1B.Visible = Not _IsRoll
            Me.ToolStrip1A.Visible = _IsRoll
        End Set
    End Property

    Public _RollSpeed As Integer = 6
    ''' <summary>
    ''' Pixels moved per tick. Timer1_Tick reads it on each tick, so a change takes effect in the
    ''' middle of a roll.
    ''' </summary>
    Public Property RollSpeed() As Integer
        Get
            Return _RollSpeed
        End Get
        Set(ByVal Value As Integer)
            _RollSpeed = Value
        End Set
    End Property
End Class
