Imports cylalin

Public Class MainWindowTests
    ''' <summary>
    ''' The program's own startup makes MainFrm the main window. Showing it adds the background
    ''' child and shows the side panels' expiry notice; from July to December the trial check then
    ''' ends the session, as written.
    ''' </summary>
    <Fact>
    Public Sub StartShowsMainFrmWithItsBackgroundAndPanels()
        Ui.Run(Sub()
                   Dim Startup As Object = cylalin.My.MyProject.Application
                   Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   Startup.GetType().GetMethod("OnCreateMainForm", Flags).Invoke(Startup, Nothing)
                   Dim Main As MainFrm = Startup.GetType().GetProperty("MainForm", Flags).GetValue(Startup)
                   Dim Messages As List(Of String) = Ui.Answer(Sub()
                                                                   Try
                                                                       Main.Show()
                                                                   Catch Ended As ObjectDisposedException
                                                                   End Try
                                                               End Sub)
                   Assert.Same(Main, Main.BackPic.MdiParent)
                   Assert.Equal(4, {Main.Tools1, Main.Tools2, Main.Tools3, Main.Tools4}.Distinct().Count())
                   Assert.Contains("由于软件过期，请注册！", Messages)
                   Assert.Equal(Now.Month > 6, Messages.Contains("试用版过期!"))
                   Assert.Equal(Now.Month > 6, Main.IsDisposed)
               End Sub)
    End Sub
End Class
