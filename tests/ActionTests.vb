' Open, design, new, delete, rename, the context menu and the Options dialog: the selected object handed
' to Access; and the branches they rest on: the group-to-object-type mapping, the project's query kinds,
' the create rows, delete only after Yes.
Imports AccDBWindow2010

Public Class ActionTests
    ''' <summary>
    ''' Splits the log on LF and drops empty pieces before trimming, so trimming also strips the CR
    ''' of a CRLF ending. For example, "ExecuteMso Cut" &amp; vbCrLf gives {"ExecuteMso Cut"}.
    ''' </summary>
    Private Shared Function Lines(ByVal log As IO.StringWriter) As String()
        Dim text = log.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).ToArray()
        ' Clearing the builder means each call returns only what was written since the previous
        ' call. Tests that call Lines several times on one log depend on this, as the open, cut
        ' and delete checks in the project test do.
        log.GetStringBuilder().Clear()
        Return text
    End Function

    ''' <summary>
    ''' Finds a protected On* method (for example OnDoubleClick or OnKeyDown) by name, including one
    ''' inherited from a base control, and invokes it to raise the event without real input. A
    ''' misspelt name gives Nothing from GetMethod, and Invoke then fails with
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Sub Click(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>For each case: a new window, the group, the object selected, then what the test presses.</summary>
    Private Shared Sub PressForEachGroup(ByVal cases As (Group As Func(Of frmDBWindow, Button), Name As String, Expected As String)(), ByVal press As Action(Of frmDBWindow))
        ' Each case gets its own window because the press may close it; the open test asserts
        ' IsDisposed.
        For Each c In cases
            Dim frm = Ui.OpenWindow()
            c.Group(frm).PerformClick()
            Ui.Choose(frm, c.Name)
            Dim log = Ui.Console()
            press(frm)
            ' Comparing against a one-element array requires the press to yield exactly the
            ' expected line and nothing else.
            Assert.Equal({c.Expected}, Lines(log))
        Next
    End Sub

    <Fact>
    Public Sub OpenRunsOrPreviewsTheSelectedObjectOfEachGroupAndClosesTheWindow()
        ' The view argument differs by kind: acViewNormal for tables and queries, acNormal for
        ' forms, acViewReport for reports, and acDataAccessPageBrowse for pages. A macro is run
        ' rather than opened.
        Dim cases As (Group As Func(Of frmDBWindow, Button), Name As String, Expected As String)() = {
            (Function(f) f.btnTables, "Customers", "OpenTable Customers acViewNormal"),
            (Function(f) f.btnQuerys, "qryCustomers", "OpenQuery qryCustomers acViewNormal"),
            (Function(f) f.btnForms, "frmCustomers", "OpenForm frmCustomers acNormal"),
            (Function(f) f.btnReports, "rptSales", "OpenReport rptSales acViewReport"),
            (Function(f) f.btnScripts, "AutoExec", "RunMacro AutoExec"),
            (Function(f) f.btnModules, "basTools", "OpenModule basTools"),
            (Function(f) f.btnPages, "pgCustomers", "OpenDataAccessPage pgCustomers acDataAccessPageBrowse")}
        ' Open is off for modules; a double-click opens them.
        Ui.Run(Sub() PressForEachGroup(cases, Sub(frm)
                                                  ' Both paths must produce the single expected line
                                                  ' and leave the window disposed.
                                                  If frm.btnOeffnen.Enabled Then frm.btnOeffnen.PerformClick() Else Click(frm.ListView1, "OnDoubleClick", EventArgs.Empty)
                                                  Assert.True(frm.IsDisposed)
                                              End Sub))
    End Sub

    <Fact>
    Public Sub DesignOpensTheSelectedObjectOfEachGroupInDesignView()
        Dim cases As (Group As Func(Of frmDBWindow, Button), Name As String, Expected As String)() = {
            (Function(f) f.btnTables, "Customers", "OpenTable Customers acViewDesign"),
            (Function(f) f.btnQuerys, "qryCustomers", "OpenQuery qryCustomers acViewDesign"),
            (Function(f) f.btnForms, "frmCustomers", "OpenForm frmCustomers acDesign"),
            (Function(f) f.btnReports, "rptSales", "OpenReport rptSales acViewDesign"),
            (Function(f) f.btnModules, "basTools", "OpenModule basTools"),
            (Function(f) f.btnPages, "pgCustomers", "OpenDataAccessPage pgCustomers acDataAccessPageDesign")}
        Ui.Run(Sub()
                   PressForEachGroup(cases, Sub(frm) frm.btnEntwurf.PerformClick())
                   ' The macro case is kept out of the table because PressForEachGroup demands one
                   ' log line. Here the test checks only that the answer handler ran and that the
                   ' window closed.
                   Dim macros = Ui.OpenWindow()
                   macros.btnScripts.PerformClick()
                   Ui.Choose(macros, "AutoExec")
                   ' A macro cannot be opened in design view from an add-in: a message says so.
                   Dim told = False
                   ' The told flag proves the handler was reached. Setting DialogResult on a
                   ' modally shown form ends its ShowDialog.
                   Ui.Answer(Sub(box)
                                 told = True
                                 box.DialogResult = DialogResult.OK
                             End Sub)
                   macros.btnEntwurf.PerformClick()
                   Assert.True(told)
                   Assert.True(macros.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub AProjectsQueriesAndDiagramsGoToTheirServerKind()
        Ui.Run(Sub()
                   ' ShowAlways "1" keeps the window open after Open, as the Options OK test shows
                   ' with IsDisposed False. This lets the loop open four objects from one window.
                   SaveSetting(strAppName, "Options", "ShowAlways", "1")
                   Dim frm = Ui.OpenWindow("SampleProject.xml")
                   frm.btnQuerys.PerformClick()
                   Dim log = Ui.Console()
                   For Each name In {"vwActiveCustomers", "spCleanUp", "fnOrderTotal", "fnOrdersByCustomer"}
                       Ui.Choose(frm, name)
                       frm.btnOeffnen.PerformClick()
                   Next
                   ' Each server kind has its own Open call; both functions go through
                   ' OpenFunction.
                   Assert.Equal({"OpenView vwActiveCustomers acViewNormal", "OpenStoredProcedure spCleanUp acViewNormal",
                                 "OpenFunction fnOrderTotal acViewNormal", "OpenFunction fnOrdersByCustomer acViewNormal"}, Lines(log))

                   Ui.Choose(frm, "spCleanUp")
                   frm.AusschneidenToolStripMenuItem.PerformClick()
                   ' The cut selects the object with its server type first. ExecuteMso's Cut
                   ' branch then removes the selected element from the catalogue, which is why the
                   ' name leaves the list.
                   Assert.Equal({"SelectObject spCleanUp acStoredProcedure", "ExecuteMso Cut"}, Lines(log))
                   Assert.DoesNotContain("spCleanUp", Ui.Names(frm))

                   Ui.Choose(frm, "vwActiveCustomers")
                   Ui.Answer(Sub(box) box.DialogResult = DialogResult.Yes)
                   frm.btnDelete.PerformClick()
                   ' A view is deleted as acServerView, not as a query.
                   Assert.Equal({"DeleteObject vwActiveCustomers acServerView"}, Lines(log))
                   Assert.DoesNotContain("vwActiveCustomers", Ui.Names(frm))

                   frm.btnDatenbankdiagramme.PerformClick()
                   Ui.Choose(frm, "Overview")
                   ' In the diagrams group, design becomes OpenDiagram, and delete passes
                   ' acDiagram.
                   frm.btnEntwurf.PerformClick()
                   Ui.Answer(Sub(box) box.DialogResult = DialogResult.Yes)
                   frm.btnDelete.PerformClick()
                   Assert.Equal({"OpenDiagram Overview", "DeleteObject Overview acDiagram"}, Lines(log))
                   ' Assert.Empty requires the group to hold no rows at all once Overview is
                   ' deleted, create rows included.
                   Assert.Empty(Ui.Names(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub NewAndTheCreateRowsStartAccesssCreateCommands()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Dim log = Ui.Console()
                   For Each group In {frm.btnTables, frm.btnQuerys, frm.btnForms, frm.btnReports, frm.btnScripts, frm.btnModules}
                       group.PerformClick()
                       frm.btnNew.PerformClick()
                   Next
                   ' Forms are the one group whose New goes through RunCommand instead of
                   ' ExecuteMso.
                   Assert.Equal({"ExecuteMso CreateTableInDesignView", "ExecuteMso CreateQueryFromWizard", "RunCommand acCmdNewObjectForm",
                                 "ExecuteMso CreateReportFromWizard", "ExecuteMso CreateMacro", "ExecuteMso CreateModule"}, Lines(log))
                   frm.btnPages.PerformClick()
                   ' Pages offer no New, so the button must be disabled there.
                   Assert.False(frm.btnNew.Enabled)
                   frm.Close()

                   SaveSetting(strAppName, "Options", "ShowAccessItems", "1")
                   SaveSetting(strAppName, "Options", "ShowAlways", "1")
                   For Each sample In {"Sample.xml", "SampleProject.xml"}
                       frm = Ui.OpenWindow(sample)
                       For Each group In {frm.btnTables, frm.btnQuerys, frm.btnForms, frm.btnReports, frm.btnDatenbankdiagramme}
                           ' A group whose button is hidden for a sample is skipped rather than
                           ' clicked.
                           If Not group.Visible Then Continue For
                           group.PerformClick()
                           ' Create rows are the entries whose names begin with a space; choosing
                           ' one starts its command.
                           For Each row In Ui.Names(frm).Where(Function(n) n.StartsWith(" "))
                               Ui.Choose(frm, row)
                           Next
                       Next
                       frm.Close()
                   Next
                   ' The first eight commands come from Sample.xml and the last nine from
                   ' SampleProject.xml. In the project, tables offer only design view, queries add
                   ' CreateStoredProcedure, and diagrams add CreateDiagram. Only ExecuteMso lines
                   ' are compared, so any other logged lines are ignored.
                   Assert.Equal({"ExecuteMso CreateTableInDesignView", "ExecuteMso CreateTable", "ExecuteMso CreateQueryInDesignView",
                                 "ExecuteMso CreateQueryFromWizard", "ExecuteMso CreateFormInDesignView", "ExecuteMso AccessFormWizard",
                                 "ExecuteMso CreateReportInDesignView", "ExecuteMso CreateReportFromWizard",
                                 "ExecuteMso CreateTableInDesignView", "ExecuteMso CreateQueryFromWizard", "ExecuteMso CreateQueryFromWizard",
                                 "ExecuteMso CreateStoredProcedure", "ExecuteMso CreateFormInDesignView", "ExecuteMso AccessFormWizard",
                                 "ExecuteMso CreateReportInDesignView", "ExecuteMso CreateReportFromWizard", "ExecuteMso CreateDiagram"},
                                 Lines(log).Where(Function(l) l.StartsWith("ExecuteMso")))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheObjectOnlyAfterYes()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Ui.Choose(frm, "Orders")
                   Dim log = Ui.Console()
                   ' With No, the object must stay listed and nothing may reach the log, not even
                   ' a SelectObject.
                   Ui.Answer(Sub(box) box.DialogResult = DialogResult.No)
                   frm.btnDelete.PerformClick()
                   Assert.Contains("Orders", Ui.Names(frm))
                   Assert.Empty(Lines(log))
                   ' The row is chosen again before the second attempt.
                   Ui.Choose(frm, "Orders")
                   Ui.Answer(Sub(box) box.DialogResult = DialogResult.Yes)
                   ' The Delete key, raised through OnKeyDown, must follow the same
                   ' ask-then-delete path as the button.
                   Click(frm.ListView1, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                   Assert.Equal({"DeleteObject Orders acTable"}, Lines(log))
                   Assert.DoesNotContain("Orders", Ui.Names(frm))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RenameThroughTheInputBoxOrTheLabelEdit()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Ui.Choose(frm, "Customers")
                   Ui.Answer(Sub(box)
                                 ' Single throws unless the dialog holds exactly one TextBox.
                                 ' Pressing AcceptButton confirms the new name.
                                 box.Controls.OfType(Of TextBox)().Single().Text = "Clients"
                                 box.AcceptButton.PerformClick()
                             End Sub)
                   frm.UmbenennenToolStripMenuItem.PerformClick()
                   ' The renamed table must appear as Clients, ahead of Orders, in the first two
                   ' rows.
                   Assert.Equal({"Clients", "Orders"}, Ui.Names(frm).Take(2))

                   Ui.Choose(frm, "Orders")
                   ' Index 1 is the row of Orders. Calling ListView's protected OnAfterLabelEdit
                   ' raises AfterLabelEdit with this same args object, so CancelEdit can be read
                   ' back afterwards.
                   Dim edit As New LabelEditEventArgs(1, "Purchases")
                   GetType(ListView).GetMethod("OnAfterLabelEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.ListView1, {edit})
                   Assert.False(edit.CancelEdit)
                   Assert.Equal({"Clients", "Purchases"}, Ui.Names(frm).Take(2))

                   Ui.Choose(frm, "Suppliers")
                   edit = New LabelEditEventArgs(2, "Clients ")
                   ' Suppliers is deleted through DoCmd behind the window's back, so the row at
                   ' index 2 stands for an object Access no longer has. The new text also carries
                   ' a trailing space.
                   Ui.Host().App.DoCmd.DeleteObject(Microsoft.Office.Interop.Access.AcObjectType.acTable, "Suppliers")
                   GetType(ListView).GetMethod("OnAfterLabelEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.ListView1, {edit})
                   ' In that case the edit must be cancelled, so the row keeps its old text.
                   Assert.True(edit.CancelEdit)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheContextMenuHandsTheObjectToAccess()
        Ui.Run(Sub()
                   SaveSetting(strAppName, "Options", "ShowAlways", "1")
                   Dim frm = Ui.OpenWindow()
                   Dim log = Ui.Console()
                   Ui.Choose(frm, "Customers")
                   frm.KopierenToolStripMenuItem.PerformClick()
                   ' ExecuteMso's Paste branch copies the clipboard element. It prefixes the name
                   ' with "Copy Of " when the original still sits in the catalogue, so the copy
                   ' appears as Copy Of Customers.
                   frm.EinfuegenToolStripMenuItem.PerformClick()
                   Assert.Contains("Copy Of Customers", Ui.Names(frm))
                   Ui.Choose(frm, "Copy Of Customers")
                   frm.AusschneidenToolStripMenuItem.PerformClick()
                   Assert.DoesNotContain("Copy Of Customers", Ui.Names(frm))
                   ' Customers is chosen before each item, so every command below is preceded by a
                   ' SelectObject line, except the Visual Basic editor, which logs only its
                   ' RunCommand.
                   For Each item In {frm.SpeichernunterToolStripMenuItem, frm.DruckenToolStripMenuItem, frm.SeitenansichtToolStripMenuItem, frm.EigenschaftenToolStripMenuItem, frm.VisualBasicToolStripMenuItem}
                       Ui.Choose(frm, "Customers")
                       item.PerformClick()
                   Next
                   ' Paste logs no SelectObject of its own, and SetWarnings lines are filtered out
                   ' before comparing.
                   Assert.Equal({"SelectObject Customers acTable", "ExecuteMso Copy", "ExecuteMso Paste",
                                 "SelectObject Copy Of Customers acTable", "ExecuteMso Cut",
                                 "SelectObject Customers acTable", "ExecuteMso FileSaveAs", "SelectObject Customers acTable", "ExecuteMso FilePrintQuick",
                                 "SelectObject Customers acTable", "ExecuteMso FilePrintPreview", "SelectObject Customers acTable", "RunCommand acCmdProperties",
                                 "RunCommand acCmdVisualBasicEditor"}, Lines(log).Where(Function(l) Not l.StartsWith("SetWarnings")))
                   frm.Close()

                   frm = Ui.OpenWindow("SampleProject.xml")
                   Ui.Choose(frm, "Customers")
                   frm.TriggerToolStripMenuItem.PerformClick()
                   ' In a project, the Trigger item selects the table and then issues RunCommand
                   ' with a numeric argument.
                   Assert.Equal({"SelectObject Customers acTable", "RunCommand 384"}, Lines(log))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheContextMenuOffersWhatTheSelectionAllows()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow("SampleProject.xml")
                   ' Lists the names of the menu items that are available and enabled, with the
                   ' ToolStripMenuItem suffix cut off and kept in menu order.
                   Dim offered = Function() frm.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available AndAlso i.Enabled AndAlso TypeOf i Is ToolStripMenuItem).Select(Function(i) i.Name.Replace("ToolStripMenuItem", "")).ToArray()
                   ' Showing the menu raises its Opening event. Each check shows the menu before
                   ' reading the items and closes it afterwards.
                   frm.ContextMenuStrip1.Show(frm.ListView1, 5, 5)
                   ' With nothing selected, only view, paste and the Visual Basic editor may be
                   ' offered.
                   Assert.Equal({"Ansicht", "Einfuegen", "VisualBasic"}, offered())
                   frm.ContextMenuStrip1.Close()
                   Ui.Choose(frm, "Customers")
                   frm.ContextMenuStrip1.Show(frm.ListView1, 5, 5)
                   Assert.Contains("Trigger", offered())
                   ' For a project table, Trigger is offered and Properties is not.
                   Assert.DoesNotContain("Eigenschaften", offered())
                   frm.ContextMenuStrip1.Close()
                   frm.btnScripts.PerformClick()
                   Ui.Choose(frm, "mcrExport")
                   frm.ContextMenuStrip1.Show(frm.ListView1, 5, 5)
                   ' A macro gets the full set, in this order, with the Ausf1 item first.
                   Assert.Equal({"Ausf1", "Ausschneiden", "Kopieren", "Speichernunter", "Löschen", "Umbenennen", "Eigenschaften"}, offered())
                   frm.ContextMenuStrip1.Close()
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsShowTheSavedSettingsAndCancelSavesNothing()
        Ui.Run(Sub()
                   SaveSetting(strAppName, "Options", "ShowClassModules", "1")
                   SaveSetting(strAppName, "Options", "ShowAccessItems", "0")
                   SaveSetting(strAppName, "Options", "ShowAlways", "1")
                   Dim frm = Ui.OpenWindow()
                   Dim shown As Boolean() = Nothing
                   Ui.Answer(Sub(box)
                                 Dim options = CType(box, Options)
                                 ' Positions in this array line up with the expected values below.
                                 ' ShowClassModules "1" checks chkClassModules, ShowAccessItems
                                 ' "0" leaves chkAccessItems clear, and ShowAlways "1" checks
                                 ' chkDBModal.
                                 shown = {options.chkClassModules.Checked, options.chkAccessItems.Checked, options.chkDBModal.Checked, options.frmDBOpen.Visible, options.chkLastGroup.Checked}
                                 options.chkAccessItems.Checked = True
                                 options.Cancel_Button.PerformClick()
                             End Sub)
                   frm.btnOptionen.PerformClick()
                   Assert.Equal({True, False, True, True, True}, shown)
                   ' Cancel must discard the change to chkAccessItems, so the saved value stays
                   ' "0".
                   Assert.Equal("0", GetSetting(strAppName, "Options", "ShowAccessItems"))
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsOKSavesTheSettingsAndTheyTakeEffect()
        Ui.Run(Sub()
                   Dim frm = Ui.OpenWindow()
                   Dim versions As New List(Of String)
                   Ui.Answer(Sub(box)
                                 Dim options = CType(box, Options)
                                 ' op3 and op4 switch the dialog's language at once, as the two
                                 ' captured version labels show: German first, then English.
                                 options.op3.Checked = True
                                 versions.Add(options.lblVersion.Text)
                                 options.op4.Checked = True
                                 versions.Add(options.lblVersion.Text)
                                 options.chkClassModules.Checked = True
                                 options.chkAccessItems.Checked = True
                                 options.chkDBModal.Checked = True
                                 options.op2.Checked = True
                                 ' A second handler is registered for the dialog that OK brings
                                 ' up, and it closes with OK.
                                 Ui.Answer(Sub(message) message.DialogResult = DialogResult.OK)
                                 options.OK_Button.PerformClick()
                             End Sub)
                   frm.btnOptionen.PerformClick()
                   Assert.Equal({"Version 1.4 für Access 2010", "Version 1.4 for Access 2010"}, versions)
                   ' After OK, the three checkboxes are saved as "1", while ShowAlwaysView and
                   ' Language are saved as "0".
                   Assert.Equal({"1", "1", "1", "0", "0"}, {"ShowClassModules", "ShowAccessItems", "ShowAlways", "ShowAlwaysView", "Language"}.Select(Function(k) GetSetting(strAppName, "Options", k)))
                   ' The saved settings take effect on the open window. TopMost follows
                   ' ShowAlways, class modules are listed with their kind, create rows appear, and
                   ' Open no longer closes the window.
                   Assert.True(frm.TopMost)
                   frm.btnModules.PerformClick()
                   Assert.Equal({"basTools | Module | #9", "clsLogger | Class Module | #10"}, Ui.Rows(frm))
                   frm.btnTables.PerformClick()
                   Assert.Contains(" Create table in Design view", Ui.Names(frm))
                   Ui.Choose(frm, "Customers")
                   frm.btnOeffnen.PerformClick()
                   Assert.False(frm.IsDisposed)
                   frm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionsLinksGoToTheShellAndCloseTheDialog()
        Ui.Run(Sub()
                   SaveSetting(strAppName, "Options", "ShowAccessItems", "0")
                   Dim frm = Ui.OpenWindow()
                   Dim closedByLink = False
                   Ui.Answer(Sub(box)
                                 Dim options = CType(box, Options)
                                 options.chkAccessItems.Checked = True
                                 ' The flag records closing only while the link is clicked. The
                                 ' handler is removed before the explicit Close, so that Close
                                 ' cannot set the flag.
                                 Dim closing As FormClosingEventHandler = Sub(sender, e) closedByLink = True
                                 AddHandler options.FormClosing, closing
                                 Click(options.LinkLabel2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(options.LinkLabel2.Links(0)))
                                 RemoveHandler options.FormClosing, closing
                                 options.Close()
                             End Sub)
                   frm.btnOptionen.PerformClick()
                   Assert.True(closedByLink)
                   ' Closing through the link must not save the checkbox change, so
                   ' ShowAccessItems stays "0".
                   Assert.Equal("0", GetSetting(strAppName, "Options", "ShowAccessItems"))
                   frm.Close()
               End Sub)
    End Sub
End Class
