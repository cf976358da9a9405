' Lists the objects of the open Access database or project by kind (tables, queries, forms,
' reports, macros, modules, pages, diagrams) in ListView1, and titles the form with the file's
' base name and format. Load restores the list layout, shifts the group buttons when the diagram
' button is hidden, builds the caption, and then fills the list through HandleSelectObject for the
' group in intObjSelect. Each group button stores a code in intObjSelect and calls
' HandleSelectObject. HandleSelectObject resets every group button, clears the list, dispatches to
' the enumerators, relabels the action buttons and persists the group. The fields bolADP,
' bolLanguage, intObjSelect and intLastGroup are shared by all of these steps, so bolADP must be
' set before the first listing.
Partial Public Class frmDBWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form opens. It leaves the wait cursor on, and HandleSelectObject at the end of
    ''' this method turns it back to the default once the first list is filled.
    ''' </summary>
    Private Sub frmDBWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        gobjRibbon.InvalidateControl("DBWindows")

        ' Called before bolSaveLastView and bolView are tested below, so the layout branch
        ' reflects whatever state this leaves.
        GetRegWerte()
        ' KeyPreview makes the form receive key events before the focused control does.
        Me.KeyPreview = True

        ' When the last view is not being kept, only the flags and the button highlight are set,
        ' and ListView1 keeps the View it already has.
        If bolSaveLastView Then
            ' With bolView False, Button1 is marked gold with a one-pixel border, Button2 is
            ' flattened, and the list uses the plain List layout.
            If Not bolView Then
                bolListe = False
                bolDetails = True
                Button1.BackColor = Color.Gold
                Button2.BackColor = Me.BackColor
                Button2.FlatAppearance.BorderSize = 0
                Button1.FlatAppearance.BorderSize = 1
                Me.ListView1.View = View.List
            Else
                bolListe = True
                bolDetails = False
                Button2.BackColor = Color.Gold
                Button1.BackColor = Me.BackColor
                Button2.FlatAppearance.BorderSize = 1
                Button1.FlatAppearance.BorderSize = 0
                Me.ListView1.View = View.Details
                Dim col As ColumnHeader
                ' A width of -2 makes the ListView size each column to its heading, and the last
                ' column stretches to fill the remaining width.
                For Each col In Me.ListView1.Columns
                    col.Width = -2
                Next
            End If
        Else
            bolListe = True
            bolDetails = False
            Button2.BackColor = Color.Gold
            Button1.BackColor = Me.BackColor
            Button2.FlatAppearance.BorderSize = 1
            Button1.FlatAppearance.BorderSize = 0

        End If

        ' Starting from intLastGroup reopens the window on the group used last. A value of 0 is
        ' listed as tables by HandleSelectObject.
        intObjSelect = intLastGroup
        ' bolADP chooses between the project and database routines in every enumerator below, so
        ' it must be set before HandleSelectObject runs.
        bolADP = CheckADP()
        If bolADP Then
            Me.btnDatenbankdiagramme.Visible = True
        Else
            Me.btnDatenbankdiagramme.Visible = False

            ' With the diagram button hidden, the four buttons below it move up into 32-pixel
            ' steps (91, 123, 155, 187) so no gap is left.
            Me.btnForms.Location = New System.Drawing.Point(5, 91)
            Me.btnReports.Location = New System.Drawing.Point(5, 123)
            Me.btnScripts.Location = New System.Drawing.Point(5, 155)
            Me.btnModules.Location = New System.Drawing.Point(5, 187)
        End If

        Dim strdbName As String
        Dim strOhnePunkt As String
        Dim strExtFormat As String
        Dim intVersion As Integer
        If Not bolADP Then

            ' Only codes 8, 9, 10 and 12 get a format label; any other code leaves the caption
            ' empty.
            intVersion = GetCreatedVersion()

            ' Dir reduces the full path to the file name, and strOhnePunkt keeps the text before
            ' the first dot, so "Sales.old.mdb" becomes "Sales".
            strdbName = Dir(m_app.CurrentDb.Name)
            strOhnePunkt = Strings.Left(strdbName, InStr(strdbName, ".") - 1)

            Select Case intVersion
                Case 8
                    If bolLanguage Then
                        strExtFormat = strOhnePunkt & " : Datenbank (Access 97-Dateiformat)"
                    Else

                        strExtFormat = strOhnePunkt & " : Database (Access 97 file format)"
                    End If
                Case 9
                    If bolLanguage Then

                        strExtFormat = strOhnePunkt & " : Datenbank (Access 2000-Dateiformat)"
                    Else
                        strExtFormat = strOhnePunkt & " : Database (Access 2000 file format)"

                    End If

                Case 10
                    If bolLanguage Then
                        strExtFormat = strOhnePunkt & " : Datenbank (Access 2002 - 2003-Dateiformat)"
                    Else

                        strExtFormat = strOhnePunkt & " : Database (Access 2002 - 2003 file format)"
                    End If
                Case 12
                    If bolLanguage Then
                        strExtFormat = strOhnePunkt & " : Datenbank (Access 2007)"

                    Else
                        strExtFormat = strOhnePunkt & " : Database (Access 2007)"
                    End If

                Case Else
                    strExtFormat = ""
            End Select
        Else

            ' For a project the caption shows the base name twice, followed by the format text
            ' from GetCreatedVersionADP.
            strdbName = m_app.CurrentProject.Name
            strOhnePunkt = Strings.Left(strdbName, InStr(strdbName, ".") - 1)

            If bolLanguage Then
                strExtFormat = strOhnePunkt & ": Projekt - " & strOhnePunkt & " (" & GetCreatedVersionADP() & "-Dateiformat)"
            Else
                strExtFormat = strOhnePunkt & ": Project - " & strOhnePunkt & " (" & GetCreatedVersionADP() & " file format)"

            End If

        End If

        ' The caption is kept in strFrmCaption as well as in the form's title.
        strFrmCaption = strExtFormat
        Me.Text = strExtFormat

        HandleSelectObject()
        SetCaptions()
    End Sub


    ''' <summary>
    ''' Invalidating the same ribbon control on open and on close makes the ribbon re-query its
    ''' state, so it can follow whether this window exists.
    ''' </summary>
    Private Sub frmDBWindow_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gobjRibbon.InvalidateControl("DBWindows")
    End Sub


    ''' <summary>
    ''' The parameters come in a different order from the columns: the row is name, description,
    ''' changed, created, type. Dates must arrive already formatted as text, and the image index
    ''' defaults to 1.
    ''' </summary>
    Private Sub AddItemToList(ByVal strName As String, _
                            ByVal strAenderung As String, _
                            ByVal strCreate As String, _
                            ByVal strTyp As String, _
                            ByVal strDescription As String, Optional ByVal intImage As Integer = 1)

        Dim i As New ListViewItem

        i.Text = strName
        i.SubItems.Add(strDescription)
        i.SubItems.Add(strAenderung)
        i.SubItems.Add(strCreate)
        i.SubItems.Add(strTyp)
        i.ImageIndex = intImage

        Me.ListView1.Items.Add(i)


    End Sub

    ''' <summary>
    ''' Group codes used by the buttons: 1 tables, 2 queries, 3 forms, 4 reports, 5 macros, 6
    ''' modules, 7 pages.
    ''' </summary>
    Private Sub btnTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTables.Click
        intObjSelect = 1
        HandleSelectObject()

    End Sub
    ''' <summary>
    ''' On Error Resume Next skips any failing statement, so an enumerator error leaves a partly
    ''' filled or empty list. The cursor is still reset and the group is still saved.
    ''' </summary>
    Private Sub HandleSelectObject()
        On Error Resume Next
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The new list has no selection yet, so the selected name is cleared and the
        ' selection-dependent buttons start disabled.
        strSelItem = ""
        Me.btnOeffnen.Enabled = False
        Me.btnEntwurf.Enabled = False
        ' Only group 7 disables the New button; every other code enables it.
        If intObjSelect = 7 Then
            Me.btnNew.Enabled = False
        Else
            Me.btnNew.Enabled = True
        End If
        Me.btnDelete.Enabled = False

        ' All eight group buttons are reset to the form colour with no border, and the matching
        ' case below then marks one gold with a one-pixel border.
        Me.btnTables.BackColor = Me.BackColor
        Me.btnQuerys.BackColor = Me.BackColor
        Me.btnDatenbankdiagramme.BackColor = Me.BackColor
        Me.btnForms.BackColor = Me.BackColor
        Me.btnReports.BackColor = Me.BackColor
        Me.btnScripts.BackColor = Me.BackColor
        Me.btnModules.BackColor = Me.BackColor
        Me.btnPages.BackColor = Me.BackColor
        Me.btnTables.FlatAppearance.BorderSize = 0
        Me.btnQuerys.FlatAppearance.BorderSize = 0
        Me.btnDatenbankdiagramme.FlatAppearance.BorderSize = 0
        Me.btnForms.FlatAppearance.BorderSize = 0
        Me.btnReports.FlatAppearance.BorderSize = 0
        Me.btnScripts.FlatAppearance.BorderSize = 0
        Me.btnModules.FlatAppearance.BorderSize = 0
        Me.btnPages.FlatAppearance.BorderSize = 0

        ' The list must be cleared first, because the enumerators only append rows.
        Me.ListView1.Items.Clear()
        ' A code outside 0 to 8 leaves the list empty, highlights no button and keeps the previous
        ' action-button labels.
        Select Case intObjSelect
            Case 1, 0
                If Not bolADP Then
                    EnumerateTables()
                Else
                    EnumerateTablesADP()
                End If

                Me.btnOeffnen.Image = My.Resources.TblOeffnen
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                Me.btnNew.Image = My.Resources.TblNeu
                If bolLanguage Then

                    ' The ampersand marks the mnemonic letter, so "Öff&nen" is triggered by Alt+N.
                    Me.btnOeffnen.Text = "Öff&nen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Öffnen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Open"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Open")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnTables.BackColor = Color.Gold
                Me.btnTables.FlatAppearance.BorderSize = 1
            Case 2
                If Not bolADP Then
                    EnumerateQueries()
                Else
                    EnumerateQueriesADP()

                End If
                Me.btnOeffnen.Image = My.Resources.TblOeffnen
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                Me.btnNew.Image = My.Resources.QryNeu
                If bolLanguage Then

                    Me.btnOeffnen.Text = "Öff&nen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Öffnen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Open"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Open")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnQuerys.BackColor = Color.Gold
                Me.btnQuerys.FlatAppearance.BorderSize = 1
            Case 3
                EnumerateDocuments("Forms")
                Me.btnOeffnen.Image = My.Resources.TblOeffnen
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                Me.btnNew.Image = My.Resources.FrmNeu
                If bolLanguage Then

                    Me.btnOeffnen.Text = "Öff&nen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Öffnen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Open"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Open")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnForms.BackColor = Color.Gold
                Me.btnForms.FlatAppearance.BorderSize = 1
            ' For reports the open action becomes a preview, with its own image and label.
            Case 4
                EnumerateDocuments("Reports")
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                Me.btnNew.Image = My.Resources.RptNeu
                Me.btnOeffnen.Image = My.Resources.RptPreview
                If bolLanguage Then

                    Me.btnOeffnen.Text = "&Vorschau"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Vorschau")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Preview"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Preview")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnReports.BackColor = Color.Gold
                Me.btnReports.FlatAppearance.BorderSize = 1
            ' Macros reuse the open button as Run. This is the only case that changes
            ' AusfToolStripMenuItem1.
            Case 5
                EnumerateDocuments("Scripts")
                Me.btnOeffnen.Image = My.Resources.MakroStart
                Me.btnNew.Image = My.Resources.MakroNew
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                If bolLanguage Then

                    Me.btnOeffnen.Text = "Au&sführen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Ausführen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Run"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Run")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnScripts.BackColor = Color.Gold
                Me.btnScripts.FlatAppearance.BorderSize = 1
                Me.AusfToolStripMenuItem1.Visible = True
            ' Modules share the Run label and the macro-start image with macros, but get their own
            ' design and new images.
            Case 6
                EnumerateDocuments("Modules")
                Me.btnOeffnen.Image = My.Resources.MakroStart
                Me.btnEntwurf.Image = My.Resources.ModuleEntwurf
                Me.btnNew.Image = My.Resources.ModuleNeu
                If bolLanguage Then

                    Me.btnOeffnen.Text = "Au&sführen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Ausführen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Run"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Run")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnModules.BackColor = Color.Gold
                Me.btnModules.FlatAppearance.BorderSize = 1
            Case 7
                EnumerateDocuments("DataAccessPages")
                Me.btnOeffnen.Image = My.Resources.TblOeffnen
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                Me.btnNew.Image = My.Resources.PageNew
                If bolLanguage Then

                    Me.btnOeffnen.Text = "Öff&nen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Öffnen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Open"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Open")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnPages.BackColor = Color.Gold
                Me.btnPages.FlatAppearance.BorderSize = 1

            ' Code 8 lists diagrams: a project is filled by FillDBDiagramme, and a database falls
            ' through to the generic DAO listing in EnumerateDocuments.
            Case 8
                EnumerateDocuments("Datenbankdiagramme")
                Me.btnOeffnen.Image = My.Resources.TblOeffnen
                Me.btnEntwurf.Image = My.Resources.TblEntwurf
                Me.btnNew.Image = My.Resources.DBDiagramme
                If bolLanguage Then

                    Me.btnOeffnen.Text = "Öff&nen"
                    Me.btnEntwurf.Text = "Ent&wurf"
                    Me.btnNew.Text = "Ne&u"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Öffnen")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Entwurf")
                    Me.ToolTip1.SetToolTip(btnNew, "Neu")

                Else
                    Me.btnOeffnen.Text = "&Open"
                    Me.btnEntwurf.Text = "&Design"
                    Me.btnNew.Text = "&New"
                    Me.ToolTip1.SetToolTip(btnOeffnen, "Open")
                    Me.ToolTip1.SetToolTip(btnEntwurf, "Design")
                    Me.ToolTip1.SetToolTip(btnNew, "New")

                End If

                Me.btnDatenbankdiagramme.BackColor = Color.Gold
                Me.btnDatenbankdiagramme.FlatAppearance.BorderSize = 1

        End Select

        ' intLastGroup is updated even for code 0, but the setting is written only for nonzero
        ' codes. A 0 therefore shows tables without overwriting the stored LastGroup.
        intLastGroup = intObjSelect

        If intLastGroup <> 0 Then
            SaveSetting(strAppName, "Options", "LastGroup", intObjSelect.ToString)
        End If

        ' Focusing the list lets keyboard navigation work right after a group switch.
        Me.ListView1.Focus()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnQuerys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuerys.Click
        intObjSelect = 2
        HandleSelectObject()

    End Sub

    Private Sub btnForms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForms.Click
        intObjSelect = 3
        HandleSelectObject()
    End Sub

    Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        intObjSelect = 4
        HandleSelectObject()

    End Sub

    ''' <summary>
    ''' The pages button maps to code 7, not the next number after reports, so the codes do not
    ''' follow the button order.
    ''' </summary>
    Private Sub btnPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPages.Click
        intObjSelect = 7
        HandleSelectObject()
    End Sub

    Private Sub btnScripts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScripts.Click
        intObjSelect = 5
        HandleSelectObject()
    End Sub

    Private Sub btnModules_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModules.Click
        intObjSelect = 6
        HandleSelectObject()
    End Sub

    ''' <summary>
    ''' Each of the five known container names is routed to a fill routine for a project or a
    ''' database, and the method returns. Only "Datenbankdiagramme" in a database, or an
    ''' unrecognised name, reaches the generic DAO listing below with image 1 and an empty type
    ''' column.
    ''' </summary>
    Private Sub EnumerateDocuments(ByVal strContainer As String)
        Dim intImage As Integer
        Dim strStandardTemp As String

        Select Case strContainer
            Case "Forms"
                If bolADP Then
                    FillForms()
                Else
                    FillFormsMdb()
                End If

                Exit Sub
            Case "Reports"
                If bolADP Then
                    FillReports()
                Else
                    FillReportsMdb()
                End If

                Exit Sub
            Case "DataAccessPages"
                If bolADP Then
                    FillDataAccessPage()
                Else
                    FillDataAccessPageMdb()
                End If
                Exit Sub

            Case "Modules"
                If bolADP Then
                    FillModules()
                Else
                    FillModulesMdb()
                End If
                Exit Sub
            Case "Scripts"
                If bolADP Then
                    FillMakros()
                Else
                    FillMakrosMdb()
                End If
                Exit Sub
            Case "Datenbankdiagramme"
                If bolADP Then
                    FillDBDiagramme()
                    Exit Sub

                Else
                    intImage = 1
                    strStandardTemp = ""

                End If
            Case Else
                intImage = 1
                strStandardTemp = ""
        End Select

        Dim strObjName As String
        Dim strDescription As String
        Dim intDoc As Integer

        Dim objCon As DAO.Container
        Dim objDB As DAO.Database

        ' Containers is looked up by name, and an unknown name raises an error. When called from
        ' HandleSelectObject, that error is absorbed by its On Error Resume Next and the list
        ' stays empty.
        objDB = m_app.CurrentDb
        objCon = objDB.Containers(strContainer)

        For intDoc = 0 To objCon.Documents.Count - 1

            ' A document without a Description property throws here, and the catch turns that into
            ' an empty description.
            Try
                strDescription = objCon.Documents(intDoc).Properties("Description").Value

            Catch ex As Exception
                strDescription = ""
            End Try

            ' Names starting with "~TMP" are blanked, and the empty-name test below then drops
            ' them, together with any document whose name is empty.
            If Strings.Left(objCon.Documents(intDoc).Name, 4) <> "~TMP" Then
                strObjName = objCon.Documents(intDoc).Name
            Else
                strObjName = ""
            End If

            If strObjName <> "" Then
                ' In a .NET date format, "/" is replaced by the current culture's date separator
                ' while "." stays literal. The German branch therefore always shows dots, and the
                ' other branch follows the system separator; "H" gives a 24-hour hour without a
                ' leading zero.
                If bolLanguage Then
                    AddItemToList(strObjName, Format(objCon.Documents(intDoc).LastUpdated, "yyyy.MM.dd H:mm:ss"), Format(objCon.Documents(intDoc).DateCreated, "yyyy.MM.dd H:mm:ss"), strStandardTemp, strDescription, intImage)
                Else
                    AddItemToList(strObjName, Format(objCon.Documents(intDoc).LastUpdated, "yyyy/MM/dd H:mm:ss"), Format(objCon.Documents(intDoc).DateCreated, "yyyy/MM/dd H:mm:ss"), strStandardTemp, strDescription, intImage)
                End If

            End If
        Next


        ' Columns are first sized to their headings, then column 1, which holds the description,
        ' is fixed at 100 pixels so long descriptions cannot widen it.
        Dim col As ColumnHeader

        For Each col In Me.ListView1.Columns
            col.Width = -2
        Next

        Me.ListView1.Columns(1).Width = 100

        ' Only this local reference to the database object is dropped here.
        objDB = Nothing
    End Sub

End Class
