' Builds the right-click menu of the database window form and carries out its commands against the
' Access application held in m_app. Shared form fields drive everything: strSelItem holds the
' selected object's name, where empty means no object is picked; intObjSelect holds the object
' kind 1 to 8; and bolADP marks a project, whose queries are sorted further by GetQueryArt. The
' new, design and open requests each branch on intObjSelect into a DoCmd or ExecuteMso call with
' errors skipped, then call CloseDBWindow, which keeps the form only when bolShowAlways is set.
' Cut, copy and properties first select the object through DoCmd.SelectObject and then run the
' command; they and paste end with HandleSelectObject. The List and Details handlers switch
' ListView1 and store the choice with SaveSetting.
Imports Microsoft.Office.Interop

Partial Public Class frmDBWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the menu opens. ContextNotVisible runs first; after that this method only
    ''' switches items on or disables them. It never sets Enabled back to True, so the enabled state
    ''' an item starts with is set outside this method.
    ''' </summary>
    Private Sub SetContextmenu()
        Me.ContextNotVisible()
        ' An empty strSelItem means no object is picked; btnNew, GroupBox1_Enter and the view
        ' handlers all clear it. Only the view switches, Paste and the Visual Basic editor entry
        ' are offered, and the per-kind items below are skipped.
        If strSelItem = "" Then
            AnsichtToolStripMenuItem.Visible = True
            ListeToolStripMenuItem.Visible = True
            DetailsToolStripMenuItem.Visible = True
            ToolStripSeparator5.Visible = True
            EinfuegenToolStripMenuItem.Visible = True
            ToolStripSeparator6.Visible = True
            VisualBasicToolStripMenuItem.Visible = True
            Exit Sub
        End If
        ' intObjSelect picks the item set, and a value outside 1 to 8 adds nothing. OpenAccObject,
        ' DesignAccObject and NewAccObject map the same kinds to Access calls, so a new kind needs
        ' a branch in each of them as well as here.
        Select Case intObjSelect
            Case 1 'Tabelle
                    ÖffnenToolStripMenuItem.Visible = True
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    ' ADP tables get TriggerToolStripMenuItem and a disabled Properties entry.
                    If bolADP = True Then
                        TriggerToolStripMenuItem.Visible = True
                        EigenschaftenToolStripMenuItem.Enabled = False
                    End If
                    DruckenToolStripMenuItem.Visible = True
                    SeitenansichtToolStripMenuItem.Visible = True
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True
                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            Case 2 'Abfrage
                    ' Project queries show Properties but disabled, as project tables do; Trigger
                    ' is offered only for tables.
                    If bolADP = True Then
                        EigenschaftenToolStripMenuItem.Enabled = False
                    End If
                    ÖffnenToolStripMenuItem.Visible = True
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    DruckenToolStripMenuItem.Visible = True
                    SeitenansichtToolStripMenuItem.Visible = True
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True
                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            Case 3 'Formular
                    ÖffnenToolStripMenuItem.Visible = True
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    DruckenToolStripMenuItem.Visible = True
                    SeitenansichtToolStripMenuItem.Visible = True
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True
                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            ' Reports get no Open item, but the Open button still reaches OpenAccObject, which
            ' opens kind 4 in report view.
            Case 4 'Bericht
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    DruckenToolStripMenuItem.Visible = True
                    SeitenansichtToolStripMenuItem.Visible = True
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True

                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            Case 5 'Makro
                    ' Macros get a Run item instead of Open. Its handler goes through
                    ' OpenAccObject, whose macro branch calls DoCmd.RunMacro.
                    AusfToolStripMenuItem1.Visible = True
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    ' Design is listed but disabled because DesignAccObject only shows a message
                    ' for kind 5 and opens nothing.
                    EntwurfsansichtToolStripMenuItem.Enabled = False
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True

                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            Case 6 'Modul
                    ' Modules get no Open item; both Design and the Open button end in
                    ' DoCmd.OpenModule. Print appears only as a disabled entry, and there is no
                    ' print preview.
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    DruckenToolStripMenuItem.Visible = True
                    DruckenToolStripMenuItem.Enabled = False
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True

                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            Case 7 'Datenzugriffsseite
                    ÖffnenToolStripMenuItem.Visible = True
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    ' Data access pages offer a web page preview in place of Print and Print
                    ' Preview.
                    WebseitenvorschauToolStripMenuItem.Visible = True
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True

                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
            Case 8 'Diagramm
                    ÖffnenToolStripMenuItem.Visible = True
                    EntwurfsansichtToolStripMenuItem.Visible = True
                    DruckenToolStripMenuItem.Visible = True
                    SeitenansichtToolStripMenuItem.Visible = True
                    ' Diagrams list Print and Print Preview only as disabled entries.
                    DruckenToolStripMenuItem.Enabled = False
                    SeitenansichtToolStripMenuItem.Enabled = False
                    ToolStripSeparator1.Visible = True
                    AusschneidenToolStripMenuItem.Visible = True
                    KopierenToolStripMenuItem.Visible = True

                    ToolStripSeparator2.Visible = True
                    SpeichernunterToolStripMenuItem.Visible = True
                    LöschenToolStripMenuItem.Visible = True
                    UmbenennenToolStripMenuItem.Visible = True
                    ToolStripSeparator3.Visible = True
                    EigenschaftenToolStripMenuItem.Visible = True
                    ' Properties is disabled for diagrams. The Properties handler would pass
                    ' intObjSelect - 1 = 7, which is acServerView rather than acDiagram.
                    EigenschaftenToolStripMenuItem.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilding right before the menu appears makes the item set match the current strSelItem and
    ''' intObjSelect each time.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Me.SetContextmenu()
    End Sub

    ''' <summary>
    ''' Clearing the selection leaves NewAccObject to act on intObjSelect alone. For project
    ''' queries, GetQueryArt is then asked about an empty name.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Access bringt es nicht automatisch richtig
        strSelItem = ""
        Me.NewAccObject()
    End Sub

    ''' <summary>
    ''' Same path as the Design menu item. DesignAccObject passes strSelItem on without the empty
    ''' check that OpenAccObject makes.
    ''' </summary>
    Private Sub btnEntwurf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntwurf.Click
        Me.DesignAccObject()
    End Sub

    Private Sub btnOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOeffnen.Click
        Me.OpenAccObject()
    End Sub

    ''' <summary>
    ''' Entering the group box drops the object selection, so the next context menu shows the
    ''' background item set.
    ''' </summary>
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter
        strSelItem = ""
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before the sorter is attached because it creates ListView1;
    ''' from then on the list sorts through lvwColumnSorter.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()

        ' Listenansichtssortierer instanziieren und als sortierer für listviews festlegen.
        Me.lvwColumnSorter = New ListViewColumnSorter()
        Me.ListView1.ListViewItemSorter = Me.lvwColumnSorter

    End Sub

    ''' <summary>
    ''' Works as a toggle. bolDetails True means List is the current view, so this switches to
    ''' Details; otherwise it goes back to List. Both view handlers always set bolListe and
    ''' bolDetails opposite to each other. Button2 marks Details and Button1 marks List, each with a
    ''' gold back color and a 1-pixel border.
    ''' </summary>
    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click
        strSelItem = ""
        If bolDetails = True Then
            Button2.BackColor = System.Drawing.Color.Gold
            Button2.FlatAppearance.BorderSize = 1
            Button1.FlatAppearance.BorderSize = 0
            Button1.BackColor = BackColor
            bolListe = True
            bolDetails = False
            ' LastView is stored under strAppName, section Options: 1 for Details and 0 for List.
            SaveSetting(strAppName, "Options", "LastView", "1") ' last used view
            ListView1.View = View.Details

            'Hinzugefügt um die Spalte besser darzustellen
            For Each col As ColumnHeader In ListView1.Columns
                col.Width = -2 'Spaltenbreite automatisch anpassen
            Next
            ' Runs after the loop, which sizes each column to its header text, so column 1 ends at
            ' 100 pixels. ListView1 needs at least two columns, or Columns(1) throws.
            ListView1.Columns(1).Width = 100
        Else
            Button2.FlatAppearance.BorderSize = 0
            Button1.FlatAppearance.BorderSize = 1
            Button2.BackColor = BackColor
            Button1.BackColor = System.Drawing.Color.Gold
            bolListe = False
            bolDetails = True
            SaveSetting(strAppName, "Options", "LastView", "0") ' last used view
            ListView1.View = View.List
        End If
    End Sub

    ''' <summary>
    ''' Mirror of DetailsToolStripMenuItem_Click, keyed on bolListe. True means Details is current
    ''' and this switches to List; otherwise it switches to Details. Button marking, stored value
    ''' and column sizing are the same as there.
    ''' </summary>
    Private Sub ListeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListeToolStripMenuItem.Click
        strSelItem = ""
        If bolListe = True Then
            Button2.FlatAppearance.BorderSize = 0
            Button1.FlatAppearance.BorderSize = 1
            Button1.BackColor = System.Drawing.Color.Gold
            Button2.BackColor = BackColor
            bolListe = False
            bolDetails = True
            SaveSetting(strAppName, "Options", "LastView", "0") ' last used view
            ListView1.View = View.List
        Else
            Button2.FlatAppearance.BorderSize = 1
            Button1.FlatAppearance.BorderSize = 0
            Button1.BackColor = BackColor
            Button2.BackColor = System.Drawing.Color.Gold
            bolListe = True
            bolDetails = False
            SaveSetting(strAppName, "Options", "LastView", "1") ' last used view
            ListView1.View = View.Details

            'Hinzugefügt um die Spalte besser darzustellen
            For Each col As ColumnHeader In ListView1.Columns
                col.Width = -2 'Spaltenbreite automatisch anpassen
            Next

            ListView1.Columns(1).Width = 100
        End If
    End Sub

    ''' <summary>
    ''' Errors are skipped statement by statement. If SelectObject fails, the Properties command,
    ''' HandleSelectObject and CloseDBWindow still run.
    ''' </summary>
    Private Sub EigenschaftenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EigenschaftenToolStripMenuItem.Click
        On Error Resume Next
        Dim Objekt As Access.AcObjectType
        ' intObjSelect minus one gives the AcObjectType value. For example, 1 Tabelle becomes 0
        ' acTable, a file-database query 2 becomes 1 acQuery, and 6 Modul becomes 5 acModule. Kind
        ' 8 would become 7 acServerView, and SetContextmenu disables Properties for it.
        Objekt = intObjSelect - 1
        ' The third argument True selects the object in the database window, so acCmdProperties
        ' applies to that object.
        m_app.DoCmd.SelectObject(Objekt, strSelItem, True)
        m_app.DoCmd.RunCommand(Access.AcCommand.acCmdProperties)
        Me.HandleSelectObject()
        Me.CloseDBWindow()
    End Sub

    ''' <summary>
    ''' Opens the Visual Basic editor, ignoring any error from RunCommand, then closes this window
    ''' unless bolShowAlways is set.
    ''' </summary>
    Private Sub VisualBasicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualBasicToolStripMenuItem.Click
        On Error Resume Next
        m_app.DoCmd.RunCommand(Access.AcCommand.acCmdVisualBasicEditor)
        Me.CloseDBWindow()
    End Sub

    ''' <summary>
    ''' The new, design, open, properties and Visual Basic commands end here. With bolShowAlways
    ''' set, the form stays open for the next pick.
    ''' </summary>
    Private Sub CloseDBWindow()
        If bolShowAlways = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Creates a new object of kind intObjSelect by running Access ribbon commands by control id
    ''' through CommandBars.ExecuteMso. Forms are the exception and use acCmdNewObjectForm.
    ''' strSelItem matters only for project queries. Errors are ignored, and the window closes
    ''' afterward even for kind 7, where nothing is run.
    ''' </summary>
    Private Sub NewAccObject()
        On Error Resume Next
        With m_app
            Select Case intObjSelect
                Case 1 'Tabelle
                    .CommandBars.ExecuteMso("CreateTableInDesignView")
                Case 2 'Abfrage
                    If bolADP Then

                        ' Only kind 3 starts the stored procedure designer; kinds 1, 2, 4, 5, 6
                        ' and any other value start the query wizard.
                        Select Case GetQueryArt(strSelItem)
                            Case 1
                                '  SELECT = 1
                                .CommandBars.ExecuteMso("CreateQueryFromWizard")
                            Case 2
                                '  CONSOLIDATION = 2, eine Kreuztabelle
                                .CommandBars.ExecuteMso("CreateQueryFromWizard")
                            Case 3
                                '  STORED_PROCEDURE = 3
                                .CommandBars.ExecuteMso("CreateStoredProcedure")
                            Case 4
                                '  STORED_SELECT = 4
                                .CommandBars.ExecuteMso("CreateQueryFromWizard")
                            Case 5
                                '  STORED_SELECT_PBUILDER = 5
                                .CommandBars.ExecuteMso("CreateQueryFromWizard")
                            Case 6
                                '  SELECT_ADP = 6
                                .CommandBars.ExecuteMso("CreateQueryFromWizard")
                            Case Else
                                .CommandBars.ExecuteMso("CreateQueryFromWizard")
                        End Select

                    Else
                        .CommandBars.ExecuteMso("CreateQueryFromWizard")
                    End If
                Case 3 'Formular
                    .DoCmd.RunCommand(Access.AcCommand.acCmdNewObjectForm) '2010 ohne Assistent
                Case 4 'Bericht
                    .CommandBars.ExecuteMso("CreateReportFromWizard")
                Case 5 'Makro
                    .CommandBars.ExecuteMso("CreateMacro")
                Case 6 'Modul
                    .CommandBars.ExecuteMso("CreateModule")
                Case 7 'Datenzugriffsseite
                    'im 2010 keine Funktion zum neu erstellen einer Datenzugriffsseite
                Case 8 'Diagramm
                    .CommandBars.ExecuteMso("CreateDiagram")
            End Select
        End With
        Me.CloseDBWindow()
    End Sub

    ''' <summary>
    ''' Opens the selected object in design view. Project queries go by GetQueryArt: 3 goes to
    ''' OpenStoredProcedure, 4 and 5 go to OpenFunction, and any other value goes to OpenView.
    ''' File-database queries use OpenQuery. Errors are skipped before CloseDBWindow runs.
    ''' </summary>
    Private Sub DesignAccObject()
        On Error Resume Next
        Select Case intObjSelect
            Case 1 'Tabelle
                m_app.DoCmd.OpenTable(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
            Case 2 'Abfrage
                If bolADP Then

                    Select Case GetQueryArt(strSelItem)

                        Case 1
                            '  SELECT = 1
                            m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                        Case 2
                            '  CONSOLIDATION = 2, eine Kreuztabelle
                            m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                        Case 3
                            '  STORED_PROCEDURE = 3
                            m_app.DoCmd.OpenStoredProcedure(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                        Case 4
                            '  STORED_SELECT = 4
                            m_app.DoCmd.OpenFunction(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                        Case 5
                            '  STORED_SELECT_PBUILDER = 5
                            m_app.DoCmd.OpenFunction(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                        Case 6
                            '  SELECT_ADP = 6
                            m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                        Case Else
                            m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)
                    End Select

                Else
                    m_app.DoCmd.OpenQuery(strSelItem, Access.AcView.acViewDesign, Access.AcOpenDataMode.acEdit)

                End If
            Case 3 'Formular
                ' OpenForm takes its own view enum, AcFormView. The skipped arguments are the
                ' filter name, where condition and data mode.
                m_app.DoCmd.OpenForm(strSelItem, Access.AcFormView.acDesign, , , , Access.AcWindowMode.acWindowNormal)
            Case 4 'Bericht
                ' The two skipped arguments are the filter name and the where condition.
                m_app.DoCmd.OpenReport(strSelItem, Access.AcView.acViewDesign, , , Access.AcWindowMode.acWindowNormal)
            Case 5 'Makro
                ' Kind 5 is also reached from btnEntwurf even though the menu disables Design for
                ' macros. The message is in German when bolLanguage is True and in English
                ' otherwise, and the window still closes afterward.
                If bolLanguage = True Then
                    MsgBox("Der Aufruf des Makros im Entwurfsmodus ist leider nicht möglich in einem COM Add-In.", MsgBoxStyle.Information)
                Else
                    MsgBox("You can not open a Macro in a COM Add-In.", MsgBoxStyle.Information)
                End If
            Case 6 'Modul
                ' The empty second argument leaves out the procedure name. OpenAccObject makes the
                ' same call, so Design and Open act alike for modules.
                m_app.DoCmd.OpenModule(strSelItem, )
            Case 7 'Datenzugriffsseite
                ' Pages open in acDataAccessPageDesign here and in acDataAccessPageBrowse in
                ' OpenAccObject; that is the only difference between the two paths.
                m_app.DoCmd.OpenDataAccessPage(strSelItem, Access.AcDataAccessPageView.acDataAccessPageDesign)

            Case 8 'Diagramm
                ' OpenDiagram takes only the name, so Design and Open behave the same for
                ' diagrams.
                m_app.DoCmd.OpenDiagram(strSelItem)
        End Select

        Me.CloseDBWindow()
    End Sub

    ''' <summary>
    ''' Opens the selected object in its normal view. With no object picked nothing is opened, yet
    ''' the window is still closed. The branches match DesignAccObject except for the view:
    ''' acViewNormal for tables and queries, acNormal for forms, acViewReport for reports, and
    ''' RunMacro for macros.
    ''' </summary>
    Private Sub OpenAccObject()
        On Error Resume Next
        If strSelItem <> "" Then

            Select Case intObjSelect
                Case 1 'Tabelle
                    m_app.DoCmd.OpenTable(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                Case 2 'Abfrage
                    If bolADP Then

                        Select Case GetQueryArt(strSelItem)

                            Case 1
                                '  SELECT = 1
                                m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                            Case 2
                                '  CONSOLIDATION = 2, eine Kreuztabelle
                                m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                            Case 3
                                '  STORED_PROCEDURE = 3
                                m_app.DoCmd.OpenStoredProcedure(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                            Case 4
                                '  STORED_SELECT = 4
                                m_app.DoCmd.OpenFunction(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                            Case 5
                                '  STORED_SELECT_PBUILDER = 5
                                m_app.DoCmd.OpenFunction(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                            Case 6
                                '  SELECT_ADP = 6
                                m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                            Case Else
                                m_app.DoCmd.OpenView(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                        End Select

                    Else
                        m_app.DoCmd.OpenQuery(strSelItem, Access.AcView.acViewNormal, Access.AcOpenDataMode.acEdit)
                    End If
                Case 3 'Formular
                    m_app.DoCmd.OpenForm(strSelItem, Access.AcFormView.acNormal, , , , Access.AcWindowMode.acWindowNormal)
                Case 4 'Bericht

                    ' acViewReport opens the report in report view, not in print preview.
                    m_app.DoCmd.OpenReport(strSelItem, Access.AcView.acViewReport, , , Access.AcWindowMode.acWindowNormal)
                Case 5 'Makro
                    ' This is also where the macro Run menu item ends up.
                    m_app.DoCmd.RunMacro(strSelItem)
                Case 6 'Modul
                    m_app.DoCmd.OpenModule(strSelItem, )
                Case 7 'Datenzugriffsseite
                    m_app.DoCmd.OpenDataAccessPage(strSelItem, Access.AcDataAccessPageView.acDataAccessPageBrowse)
                Case 8 'Diagramm
                    m_app.DoCmd.OpenDiagram(strSelItem)
            End Select
        End If
        Me.CloseDBWindow()
    End Sub

    Private Sub EntwurfsansichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntwurfsansichtToolStripMenuItem.Click
        Me.DesignAccObject()

    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Me.OpenAccObject()

    End Sub

    Private Sub AusfToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusfToolStripMenuItem1.Click
        Me.OpenAccObject()

    End Sub

    ''' <summary>
    ''' Deletion goes only through LoescheObjekte, and only when an object name is set.
    ''' </summary>
    Private Sub LöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LöschenToolStripMenuItem.Click
        If strSelItem <> "" Then
            Me.LoescheObjekte()
        End If

    End Sub


    ''' <summary>
    ''' Exceptions from the Access calls are caught and dropped, and HandleSelectObject runs
    ''' afterward in either case.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click

        Try

            ' Diagrams are passed as acDiagram explicitly because the minus-one offset would turn
            ' 8 into acServerView; a project's queries go by their kind, as in Copy.
            If intObjSelect = 8 Then
                m_app.DoCmd.SelectObject(Access.AcObjectType.acDiagram, strSelItem, True)

            ElseIf intObjSelect = 2 And bolADP Then
                Select Case GetQueryArt(strSelItem)
                    Case 3
                        m_app.DoCmd.SelectObject(Access.AcObjectType.acStoredProcedure, strSelItem, True)
                    Case 4, 5
                        m_app.DoCmd.SelectObject(Access.AcObjectType.acFunction, strSelItem, True)
                    Case Else
                        m_app.DoCmd.SelectObject(Access.AcObjectType.acServerView, strSelItem, True)
                End Select
            Else
                Dim Objekt As Access.AcObjectType
                Objekt = intObjSelect - 1
                m_app.DoCmd.SelectObject(Objekt, strSelItem, True)
            End If

            ' Cut acts on the object just selected in the database window, so the SelectObject
            ' call must come before it.
            m_app.CommandBars.ExecuteMso("Cut")
        Catch ex As Exception

        End Try
        HandleSelectObject()
    End Sub

    ''' <summary>
    ''' Paste selects nothing itself and acts on Access's current focus. TopMost is turned off for
    ''' the call so that anything Access shows while pasting is not covered by this form. It is
    ''' restored after the Try even when the paste throws, since the Catch drops the exception.
    ''' </summary>
    Private Sub EinfuegenToolStripMenuItem_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles EinfuegenToolStripMenuItem.Click
        Dim bolTopMost As Boolean
        Try

            If (Me.TopMost) Then
                bolTopMost = True
                Me.TopMost = False
            End If
            m_app.CommandBars.ExecuteMso("Paste")
        Catch ex As Exception

        End Try
        If (bolTopMost) Then
            Me.TopMost = True
        End If
        Me.HandleSelectObject()
    End Sub

    ''' <summary>
    ''' Uses the same selection mapping as the Cut handler, written out per query kind, then the
    ''' ribbon Copy command. Exceptions are dropped, and HandleSelectObject runs in any case.
    ''' </summary>
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click

        Dim Objekt As Access.AcObjectType

        Try
            ' Diagrams are selected as acDiagram by name here too, bypassing the minus-one offset
            ' used in the last branch.
            If intObjSelect = 8 Then
                m_app.DoCmd.SelectObject(Access.AcObjectType.acDiagram, strSelItem, True)

            ElseIf intObjSelect = 2 Then

                If bolADP Then
                    Select Case GetQueryArt(strSelItem)

                        Case 1
                            '  SELECT = 1
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acServerView, strSelItem, True)
                        Case 2
                            '  CONSOLIDATION = 2, eine Kreuztabelle
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acServerView, strSelItem, True)
                        Case 3
                            '  STORED_PROCEDURE = 3
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acStoredProcedure, strSelItem, True)
                        Case 4
                            '  STORED_SELECT = 4
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acFunction, strSelItem, True)
                        Case 5
                            '  STORED_SELECT_PBUILDER = 5
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acFunction, strSelItem, True)
                        Case 6
                            '  SELECT_ADP = 6
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acServerView, strSelItem, True)
                        Case Else
                            m_app.DoCmd.SelectObject(Access.AcObjectType.acServerView, strSelItem, True)
                    End Select

                Else
                    ' File-database query: 2 - 1 = 1, acQuery.
                    Objekt = intObjSelect - 1
                    m_app.DoCmd.SelectObject(Objekt, strSelItem, True)
                End If

            Else
                Objekt = intObjSelect - 1
                m_app.DoCmd.SelectObject(Objekt, strSelItem, True)
            End If

            m_app.CommandBars.ExecuteMso("Copy")

        Catch ex As Exception

        End Try
        Me.HandleSelectObject()
    End Sub

End Class
