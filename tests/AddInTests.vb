' The add-in as the host loads it (Connect, the ribbon, the file watcher): loading, opening the window, another file, shutdown.
Imports AccDBWindow2010

Public Class AddInTests
    <Fact>
    Public Sub LoadsIntoTheHostAndLabelsTheButtonInTheSetLanguage()
        ' Ui.Run runs these steps on the one window thread after deleting every saved setting, so
        ' the language starts unset.
        Ui.Run(Sub()
                   Dim host = Ui.Host()
                   Dim button = host.Controls.Find("DBWindows", True).Single()
                   ' Each pass saves the language, reconnects and invalidates the ribbon so the
                   ' label is read again: "1" gives the German label, "0" the English one.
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
    Public Sub TheButtonOpensTheWindowLabelledFromTheLanguageTable()
        Ui.Run(Sub()
                   ' OpenWindow clears strFrmCaption before the click, so this checks that opening
                   ' the window built the caption anew from the open file.
                   Dim frm = Ui.OpenWindow()
                   Assert.True(frm.Visible)
                   Assert.Equal("Sample : Database (Access 2007)", strFrmCaption)
                   Assert.Equal(strFrmCaption, frm.Text)
                   Assert.Equal({"Objects", "Tables", "Queries", "Forms"}, {frm.GroupBox1.Text, frm.btnTables.Text, frm.btnQuerys.Text, frm.btnForms.Text})
                   Assert.Equal("Refresh the database window", frm.ToolTip1.GetToolTip(frm.btnRefresh))
                   Dim captions As New List(Of String)
                   ' Answer is armed before the click below because that click waits until the
                   ' modal Options box closes; its timer hands the box to these steps. Checking
                   ' op3 switches the box's own captions at once, from Options/Cancel to
                   ' Optionen/Abbrechen.
                   Ui.Answer(Sub(box)
                                 Dim options = CType(box, Options)
                                 captions.AddRange({options.Text, options.Cancel_Button.Text})
                                 options.op3.Checked = True
                                 captions.AddRange({options.Text, options.Cancel_Button.Text})
                                 options.Cancel_Button.PerformClick()
                             End Sub)
                   frm.btnOptionen.PerformClick()
                   Assert.Equal({"Options", "Cancel", "Optionen", "Abbrechen"}, captions)
                   frm.Close()
                   ' The language is saved directly, so the German labels of the next window do
                   ' not depend on what the cancelled Options box kept.
                   SaveSetting(strAppName, "Options", "Language", "1")
                   frm = Ui.OpenWindow("SampleProject.xml")
                   Assert.Equal({"Tabellen", "Datenbankdiagramme"}, {frm.btnTables.Text, frm.btnDatenbankdiagramme.Text})
                   Assert.Equal("Datenbankfenster aktualisieren", frm.ToolTip1.GetToolTip(frm.btnRefresh))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherFileInvalidatesTheRibbonAndClosesTheWindow()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Dim host = Ui.Host()
                   Dim invalidated = False
                   ' Only an invalidation with no control id, of the whole ribbon, counts; OrElse
                   ' keeps the flag true once seen.
                   AddHandler host.Ribbon.Invalidated, Sub(id) invalidated = invalidated OrElse id Is Nothing
                   host.OpenDatabase(IO.Path.Combine(Ui.Samples, "SampleProject.xml"))
                   ' The window thread is pumped for up to two seconds until the window is
                   ' disposed and the ribbon invalidated.
                   Assert.True(Ui.Pump(Function() frm.IsDisposed AndAlso invalidated, 2000))
               End Sub)
    End Sub

    <Fact>
    Public Sub ShuttingTheHostDownClosesTheWindow()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   ' No pumping here: the window must already be disposed when Close returns.
                   Ui.Host().Close()
                   Assert.True(frm.IsDisposed)
               End Sub)
    End Sub
End Class
