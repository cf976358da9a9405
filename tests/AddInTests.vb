' J1, J2, J14, J15: the add-in as the host loads it (Connect, the ribbon, the file watcher).
Imports AccDBWindow2010

Public Class AddInTests
    <Fact>
    Public Sub LoadsIntoTheHostAndLabelsTheButtonInTheSetLanguage()
        Ui.Run(Sub()
                   Dim host = Ui.Host()
                   Dim button = host.Controls.Find("DBWindows", True).Single()
                   For Each language In {"0", "1"}
                       SaveSetting(strAppName, "Options", "Language", language)
                       ' Access connects the add-in at its start; the host has done so already.
                       Call New Connect().OnConnection(host.App, Extensibility.ext_ConnectMode.ext_cm_Startup, Nothing, Nothing)
                       host.Ribbon.Invalidate()
                       Assert.Equal(If(language = "1", "Datenbank Fenster", "Database window"), button.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub OpensTheWindowThatALaterClickLooksFor()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Assert.True(frm.Visible)
                   Assert.Same(frm, frmSave)
                   Assert.Equal("Sample : Database (Access 2007)", strFrmCaption)
                   Assert.Equal(strFrmCaption, frm.Text)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherFileInvalidatesTheRibbonAndClosesTheWindow()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Dim host = Ui.Host()
                   Dim invalidated = False
                   AddHandler host.Ribbon.Invalidated, Sub(id) invalidated = invalidated OrElse id Is Nothing
                   host.OpenDatabase(IO.Path.Combine(Ui.Samples, "SampleProject.xml"))
                   Assert.True(Ui.Pump(Function() frm.IsDisposed AndAlso invalidated, 2000))
               End Sub)
    End Sub

    <Fact>
    Public Sub ShuttingTheHostDownClosesTheWindow()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Dim host = Ui.Host()
                   Dim keepHost As FormClosingEventHandler = Sub(sender, e) e.Cancel = True
                   AddHandler host.FormClosing, keepHost
                   host.Close()
                   RemoveHandler host.FormClosing, keepHost
                   Assert.True(frm.IsDisposed)
               End Sub)
    End Sub
End Class
