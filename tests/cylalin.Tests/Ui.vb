Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user does: steps run on a thread of their own with a message
''' loop, and each modal window (a dialog or a message box) is answered as it shows.
''' </summary>
Public Module Ui
    Public ReadOnly Database As String = IO.Path.Combine(Application.StartupPath, "Database.mdb")

    ''' <summary>
    ''' Runs Steps on a new STA thread, from a fresh copy of the empty database, and rethrows what
    ''' they throw. The program keeps its database beside the running executable, which here is
    ''' the test host.
    ''' </summary>
    Public Sub Run(ByVal Steps As Action)
        Access.Connection.Close()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Empty.mdb"), Database, True)
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     Try
                                         Steps()
                                     Catch ex As Exception
                                         Failure = ex
                                     End Try
                                 End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.IsBackground = True
        Worker.Start()
        If Not Worker.Join(120000) Then Throw New TimeoutException("the steps did not finish")
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Does Act. Each modal window that shows meanwhile is handed to the next of Answers (one
    ''' past the last is closed). Returns the message of each window: a message box's text, or a
    ''' dialog's title.
    ''' </summary>
    Public Function Answer(ByVal Act As Action, ByVal ParamArray Answers() As Action(Of Form)) As List(Of String)
        Dim Seen As New List(Of Form), Messages As New List(Of String)
        Dim Watch As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Watch.Tick, Sub()
                                   For Each Shown As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Shown.Modal AndAlso Shown.Visible AndAlso Not Seen.Contains(Shown) Then
                                           Seen.Add(Shown)
                                           Messages.Add(Message(Shown))
                                           Dim Reply As Action(Of Form) = If(Seen.Count <= Answers.Length, Answers(Seen.Count - 1), AddressOf Ok)
                                           ' Answered from the message queue, so that a window the answer opens is watched too.
                                           Shown.BeginInvoke(Reply, Shown)
                                       End If
                                   Next
                               End Sub
        Watch.Start()
        Try
            Act()
        Finally
            Watch.Stop()
        End Try
        Return Messages
    End Function

    Private Function Message(ByVal Shown As Form) As String
        Dim Text As Reflection.FieldInfo = Shown.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(Text Is Nothing, Shown.Text, CStr(Text.GetValue(Shown)))
    End Function

    ''' <summary>
    ''' Presses the window's button that gives Result.
    ''' </summary>
    Public Sub Press(ByVal Shown As Form, ByVal Result As DialogResult)
        For Each Control As Control In Shown.Controls
            If TypeOf Control Is Button AndAlso CType(Control, Button).DialogResult = Result Then
                CType(Control, Button).PerformClick()
                Exit Sub
            End If
        Next
        Shown.DialogResult = Result
    End Sub

    Public Sub Ok(ByVal Shown As Form)
        Press(Shown, DialogResult.OK)
    End Sub

    Public Sub Yes(ByVal Shown As Form)
        Press(Shown, DialogResult.Yes)
    End Sub

    ''' <summary>
    ''' Picks a row of a list as a right click on it does: selects and focuses it, then raises the
    ''' list's Click and MouseUp.
    ''' </summary>
    Public Sub Pick(ByVal List As ListView, ByVal Index As Integer)
        List.Items(Index).Selected = True
        List.Items(Index).Focused = True
        Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(Control).GetMethod("OnClick", Flags).Invoke(List, {EventArgs.Empty})
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(List, {New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
    End Sub

    ''' <summary>
    ''' Answers a selection dialog: once its timer has filled the list, picks row Index, types
    ''' the quantity when given and presses its select button.
    ''' </summary>
    Public Function Choose(ByVal Index As Integer, Optional ByVal Quantity As String = Nothing) As Action(Of Form)
        Return Sub(Shown)
                   Pump()
                   Pick(Shown.Controls.Find("ListView1", True)(0), Index)
                   If Quantity IsNot Nothing Then Shown.Controls.Find("MaterialNum", True)(0).Text = Quantity
                   CType(Shown.Controls.Find("ButSelect", True)(0), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' The rows that the newest open print window of type T shows in its report viewer; the
    ''' window is then closed.
    ''' </summary>
    Public Function Printed(Of T As Form)() As Integer
        Pump()
        Dim Report As T = Application.OpenForms.OfType(Of T).Last()
        Printed = CType(Report.Controls.Find("CrystalReportViewer1", True)(0), CrystalDecisions.Windows.Forms.CrystalReportViewer).Grid.Rows.Count
        Report.Close()
    End Function

    ''' <summary>
    ''' Lets the message loop run for a while: timers tick and lists fill.
    ''' </summary>
    Public Sub Pump(Optional ByVal Milliseconds As Integer = 400)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub
End Module
