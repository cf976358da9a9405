' Fills ListView1 with the macros, queries and tables of the Access application held in m_app,
' with separate paths for DAO-based databases (CurrentDb) and projects read through CurrentData,
' which the ADP-suffixed methods use. Every row goes through AddItemToList with name, modified
' date, created date, type text, description and image index, and bolLanguage picks German or
' English type text and date separators. Names beginning "~TMP" are turned into empty strings and
' never listed, and each fill ends by resizing all columns to -2 and then fixing column 1 at 100
' pixels. The view buttons switch ListView1 between List and Details and store the choice as
' "LastView" through SaveSetting.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop.Access
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports VBIDE = Microsoft.Vbe.Interop

Partial Public Class frmDBWindow
    Inherits System.Windows.Forms.Form

#Region "MakroEnumerations"
    ''' <summary>
    ''' Lists macros in name order: names are collected into an array, sorted, and then each one's
    ''' dates and description are read back from the DAO "Scripts" container by name. Errors go to
    ''' ERR_FillMakrosMdb instead of being thrown.
    ''' </summary>
    Private Sub FillMakrosMdb()
        On Error GoTo ERR_FillMakrosMdb
        Dim intImage As Integer
        Dim objCon As DAO.Container
        Dim col As ColumnHeader

        Dim dbCurrent As DAO.Database

        dbCurrent = m_app.CurrentDb
        objCon = dbCurrent.Containers("Scripts")

        Dim intAnzMacros As Integer
        ' Upper bound, not count: an empty Scripts container gives -1, ReDim makes an empty array
        ' and the listing loop below never runs.
        intAnzMacros = objCon.Documents.Count - 1
        Dim intAct As Integer
        Dim strMacs() As String

        ' One slot for each document in the Scripts container; the For Each below fills one slot
        ' per entry of AllMacros, so the two collections are expected to be the same size.
        ReDim strMacs(intAnzMacros)

        intAct = 0
        ' Image index 8 is used for every macro row.
        intImage = 8
        Dim MacItem As AccessObject
        Dim strFullName As String
        Dim strDescription As String
        Dim strItem As String

        If bolLanguage = True Then
            strItem = "Makro"
        Else
            strItem = "Macro"
        End If

        For Each MacItem In m_app.CurrentProject.AllMacros
            ' A "~TMP" name is kept as an empty slot rather than dropped, so the array stays fully
            ' populated for the sort.
            If Microsoft.VisualBasic.Left(MacItem.Name, 4) <> "~TMP" Then
                strFullName = MacItem.Name
            Else
                strFullName = ""
            End If


            strMacs(intAct) = strFullName
            intAct = intAct + 1

        Next

        ' Empty strings sort first. Example: "B", "~TMP1", "A" is stored as "B", "", "A", sorts to
        ' "", "A", "B", and the loop then lists only A and B.
        Array.Sort(strMacs)

        For intAct = 0 To intAnzMacros


            ' Skips the blanked "~TMP" slots.
            If strMacs(intAct) <> "" Then

                ' When the document has no Description property, the handler blanks strDescription
                ' and resumes at the next statement, so the row is still added.
                strDescription = objCon.Documents(strMacs(intAct)).Properties("Description").Value


                ' The German and English calls differ only in the date separator of the format
                ' string; the type text comes from strItem.
                If bolLanguage = True Then

                    AddItemToList(strMacs(intAct), _
                    Format(objCon.Documents(strMacs(intAct)).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
                    Format(objCon.Documents(strMacs(intAct)).DateCreated, "yyyy.MM.dd H:mm:ss"), _
                     strItem, _
                    strDescription, _
                    intImage)
                Else

                    AddItemToList(strMacs(intAct), _
                    Format(objCon.Documents(strMacs(intAct)).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
                    Format(objCon.Documents(strMacs(intAct)).DateCreated, "yyyy/MM/dd H:mm:ss"), _
                     strItem, _
                    strDescription, _
                    intImage)
                End If


            End If

        Next
        ' Width -2 makes each column size itself to its header; column 1 is then set to a fixed
        ' 100 afterwards, so the order matters.
        For Each col In ListView1.Columns
            col.Width = -2
        Next
        ListView1.Columns(1).Width = 100
        MacItem = Nothing
ExitP:


        Exit Sub

' On error 3270 the description is blanked and Resume Next continues after the failing statement,
' so the macro is still listed; any other error is shown and leaves through ExitP with the list
' only partly filled.
ERR_FillMakrosMdb: Select Case Err.Number
            Case 3270

                strDescription = ""
                Resume Next
            Case Else
                MsgBox(Err.Description, MsgBoxStyle.Information)
        End Select
        GoTo ExitP

    End Sub

    ''' <summary>
    ''' Lists macros straight from CurrentProject.AllMacros, without sorting and without the DAO
    ''' container, so rows appear in the collection's own order and dates come from the AccessObject
    ''' itself.
    ''' </summary>
    Private Sub FillMakros()
        Dim intImage As Integer
        Dim col As ColumnHeader

        intImage = 8
        Dim MacItem As AccessObject
        Dim strFullName As String
        Dim strDescription As String
        Dim strItem As String

        If bolLanguage = True Then
            strItem = "Makro"
        Else
            strItem = "Macro"
        End If


        For Each MacItem In m_app.CurrentProject.AllMacros
            Try
                ' A macro without a Description property throws here; the Catch turns that into an
                ' empty description instead of ending the loop.
                strDescription = MacItem.Properties("Description").Value
            Catch ex As Exception
                strDescription = ""
            End Try


            If Microsoft.VisualBasic.Left(MacItem.Name, 4) <> "~TMP" Then
                strFullName = MacItem.Name
            Else
                strFullName = ""
            End If
            ' An empty name marks a "~TMP" macro, which is skipped.
            If strFullName <> "" Then
                If bolLanguage = True Then

                    AddItemToList(strFullName, _
                    Format(MacItem.DateModified, "yyyy.MM.dd H:mm:ss"), _
                    Format(MacItem.DateCreated, "yyyy.MM.dd H:mm:ss"), _
                     strItem, _
                    strDescription, _
                    intImage)
                Else

                    AddItemToList(strFullName, _
                    Format(MacItem.DateModified, "yyyy/MM/dd H:mm:ss"), _
                    Format(MacItem.DateCreated, "yyyy/MM/dd H:mm:ss"), _
                     strItem, _
                    strDescription, _
                    intImage)
                End If

            End If

        Next
        For Each col In ListView1.Columns
            col.Width = -2
        Next
        ListView1.Columns(1).Width = 100
        MacItem = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Looks up a VBA component by name in the active VB project and returns "Modul" for a standard
    ''' module, "Klassenmodul" for a class module, and "" for any other component type or when no
    ''' component has that name. The result is always German, whatever bolLanguage says.
    ''' </summary>
    Private Function getModulArt(ByVal strModulname As String) As String
        getModulArt = ""
        Dim objItem As VBIDE.VBComponent
        For Each objItem In m_app.VBE.ActiveVBProject.VBComponents
            If objItem.Name = strModulname Then
                If objItem.Type = VBIDE.vbext_ComponentType.vbext_ct_StdModule Then
                    getModulArt = "Modul"
                ElseIf objItem.Type = VBIDE.vbext_ComponentType.vbext_ct_ClassModule Then
                    getModulArt = "Klassenmodul"
                End If
            End If
        Next

    End Function

#Region "QueryEnumerations"
    ''' <summary>
    ''' Lists the queries of CurrentData, optionally preceded by the create-in-designer rows, and
    ''' gives each query only a name, type and image; the date and description columns stay empty.
    ''' </summary>
    Private Sub EnumerateQueriesADP()


        Dim acCurrent As AccessObject
        Dim colItem As ColumnHeader
        Dim intImage As Integer
        Dim lngArt As Long
        Dim strType As String


        'Abfragefunktion unter Verwendung des Designers erstllen
        'Abfragesicht erstellen
        'Abfrageprozedur erstellen
        If bolShowAccessItems = True Then
            ' These action rows carry image 1 and empty date, type and description columns; their
            ' text begins with a space.
            If bolLanguage = True Then
                AddItemToList(" Erstellt eine Funktion unter Verwendung des Designers", "", "", "", "", 1)
                AddItemToList(" Erstellt eine Sicht unter Verwendung des Designers", "", "", "", "", 1)
                AddItemToList(" Erstellt eine gespeicherte Prozedur unter Verwendung des Designers", "", "", "", "", 1)
            Else
                AddItemToList(" Create function in designer", "", "", "", "", 1)
                AddItemToList(" Create view in designer", "", "", "", "", 1)
                AddItemToList(" Create stored procedure in designer", "", "", "", "", 1)
            End If

        End If
        For Each acCurrent In m_app.CurrentData.AllQueries

            ' The code returned by GetQueryArt selects the row type: 3, 4 and 5 become stored
            ' procedures with image 19, and every other value, including unknown ones, becomes a
            ' view with image 11.
            lngArt = GetQueryArt(acCurrent.FullName)

            If bolLanguage = True Then
                Select Case lngArt
                    Case 1
                        strType = "Ansicht"
                        intImage = 11
                    Case 2
                        strType = "Ansicht"
                        intImage = 11
                    Case 3
                        strType = "Gespeicherte Prozedur"
                        intImage = 19
                    Case 4
                        strType = "Gespeicherte Prozedur"
                        intImage = 19
                    Case 5
                        strType = "Gespeicherte Prozedur"
                        intImage = 19
                    Case 6
                        strType = "Ansicht"
                        intImage = 11

                    Case Else
                        strType = "Ansicht"
                        intImage = 11

                End Select


            Else

                Select Case lngArt
                    Case 1
                        strType = "View"
                        intImage = 11

                    Case 2
                        strType = "View"
                        intImage = 11

                    Case 3
                        strType = "Stored Procedure"
                        intImage = 19
                    Case 4
                        strType = "Stored Procedure"
                        intImage = 19
                    Case 5
                        strType = "Stored Procedure"
                        intImage = 19

                    Case 6
                        strType = "View"
                        intImage = 11

                    Case Else
                        strType = "View"
                        intImage = 11

                End Select

            End If

            Dim strFullName As String
            ' Uses FullName for both the ~TMP test and the displayed text.
            If Microsoft.VisualBasic.Left(acCurrent.FullName, 4) <> "~TMP" Then
                strFullName = acCurrent.FullName
            Else
                strFullName = ""
            End If

            If strFullName <> "" Then

                AddItemToList(strFullName, _
                             "", _
                             "", _
                              strType, _
                             "", _
                             intImage)

            End If

        Next

        For Each colItem In ListView1.Columns
            colItem.Width = -2
        Next
        ListView1.Columns(1).Width = 100


        acCurrent = Nothing
    End Sub

    ''' <summary>
    ''' Lists the DAO QueryDefs of CurrentDb by index, optionally preceded by two create-query rows,
    ''' mapping each query's Type property to a type label and image.
    ''' </summary>
    Private Sub EnumerateQueries()
        Dim dbCurrent As DAO.Database
        Dim colItem As ColumnHeader

        dbCurrent = m_app.CurrentDb

        Dim x As Integer
        Dim intImage As Integer
        Dim LngQueryType As Long
        Dim strDescription As String
        Dim strFullName As String
        Dim strType As String

        If bolShowAccessItems = True Then
            If bolLanguage = True Then
                AddItemToList(" Erstellt eine neue Abfrage in der Entwurfansicht", "", "", "", "", 1)
                AddItemToList(" Erstellt eine Abfrage unter Verwendung des Assistenten", "", "", "", "", 1)
            Else
                AddItemToList(" Create query in Design view", "", "", "", "", 1)
                AddItemToList(" Create query by using wizard", "", "", "", "", 1)
            End If
        End If

        For x = 0 To dbCurrent.QueryDefs.Count - 1
            ' Any name beginning with "~" is skipped here, before its Type or Description is read.
            If Microsoft.VisualBasic.Left(dbCurrent.QueryDefs(x).Name, 1) <> "~" Then

                ' Only the six types below get their own label and image; every other Type value,
                ' such as a select query, falls to Case Else with image 11.
                LngQueryType = dbCurrent.QueryDefs(x).Properties("Type").Value

                If bolLanguage = True Then
                    Select Case LngQueryType
                        Case DAO.QueryDefTypeEnum.dbQUpdate
                            strType = "Abfrage: Aktualisierungsabfrage"
                            intImage = 17
                        Case DAO.QueryDefTypeEnum.dbQAppend
                            strType = "Abfrage: Anfügeabfrage"
                            intImage = 12
                        Case DAO.QueryDefTypeEnum.dbQCrosstab
                            strType = "Abfrage: Kreuztabellenabfrage"
                            intImage = 13
                        Case DAO.QueryDefTypeEnum.dbQDelete
                            strType = "Abfrage: Löschabfrage"
                            intImage = 14
                        Case DAO.QueryDefTypeEnum.dbQMakeTable
                            strType = "Abfrage: Tabellenerstellungsabfrage"
                            intImage = 15
                        Case DAO.QueryDefTypeEnum.dbQSetOperation
                            strType = "Abfrage: Union-Abfrage"
                            intImage = 16
                        Case Else
                            strType = "Abfrage: Auswahlabfrage"
                            intImage = 11
                    End Select

                Else

                    Select Case LngQueryType
                        Case DAO.QueryDefTypeEnum.dbQUpdate
                            strType = "Query: Update Query"
                            intImage = 17
                        Case DAO.QueryDefTypeEnum.dbQAppend
                            strType = "Query: Append Query"
                            intImage = 12
                        Case DAO.QueryDefTypeEnum.dbQCrosstab
                            strType = "Query: Crosstab Query"
                            intImage = 13
                        Case DAO.QueryDefTypeEnum.dbQDelete
                            strType = "Query: Delete Query"
                            intImage = 14
                        Case DAO.QueryDefTypeEnum.dbQMakeTable
                            strType = "Query: Make Table Query"
                            intImage = 15
                        Case DAO.QueryDefTypeEnum.dbQSetOperation
                            strType = "Query: Union Query"
                            intImage = 16
                        Case Else
                            strType = "Query: Select Query"
                            intImage = 11
                    End Select
                End If

                ' A query without a Description property throws, and the Catch turns that into an
                ' empty description.
                Try
                    strDescription = dbCurrent.QueryDefs(x).Properties("Description").Value
                Catch ex As Exception
                    strDescription = ""
                End Try
                If Microsoft.VisualBasic.Left(dbCurrent.QueryDefs(x).Name, 4) <> "~TMP" Then
                    strFullName = dbCurrent.QueryDefs(x).Name
                Else
                    strFullName = ""
                End If

                If strFullName <> "" Then
                    If bolLanguage = True Then

                        AddItemToList(strFullName, _
                                          Format(dbCurrent.QueryDefs(x).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
                                           Format(dbCurrent.QueryDefs(x).DateCreated, "yyyy.MM.dd H:mm:ss"), _
                                              strType, _
                                               strDescription, _
                                                intImage)
                    Else

                        AddItemToList(strFullName, _
                                          Format(dbCurrent.QueryDefs(x).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
                                           Format(dbCurrent.QueryDefs(x).DateCreated, "yyyy/MM/dd H:mm:ss"), _
                                              strType, _
                                               strDescription, _
                                                intImage)
                    End If

                End If

            End If
        Next

        For Each colItem In ListView1.Columns
            colItem.Width = -2
        Next
        ListView1.Columns(1).Width = 100

        dbCurrent = Nothing
    End Sub
#End Region

#Region "TableEnumerations"
    ''' <summary>
    ''' Lists the tables of CurrentData with type "Table" and image 2, leaving the date and
    ''' description columns empty; bolShowSystemTables decides which names are filtered out.
    ''' </summary>
    Private Sub EnumerateTablesADP()


        Dim acCurrent As AccessObject
        Dim colItem As ColumnHeader
        Dim strType As String
        Dim strFullName As String
        Dim strDescription As String
        Dim intImage As Integer

        If bolShowAccessItems = True Then
            If bolLanguage = True Then
                AddItemToList(" Erstellt eine Tabelle in der Entwurfsansicht", "", "", "", "", 1)

            Else
                AddItemToList(" Create table in Design view", "", "", "", "", 1)
            End If
        End If

        For Each acCurrent In m_app.CurrentData.AllTables

            ' With system tables hidden, names that IsADPSystemTable accepts and "dtproperties"
            ' are dropped; with them shown, only "~TMP" names are dropped, so the "~TMP" test
            ' applies only in that branch.
            If Not bolShowSystemTables Then

                If IsADPSystemTable(acCurrent.FullName) = False Then
                    If acCurrent.FullName = "dtproperties" Then
                        strFullName = ""
                    Else
                        strFullName = acCurrent.FullName
                    End If

                Else
                    strFullName = ""
                End If
            Else
                If Microsoft.VisualBasic.Left(acCurrent.FullName, 4) <> "~TMP" Then
                    strFullName = acCurrent.FullName
                Else
                    strFullName = ""
                End If
            End If
            ' Description is always empty for these rows; nothing is read from the table.
            strDescription = ""

            If bolLanguage = True Then
                strType = "Tabelle"
            Else
                strType = "Table"
            End If
            intImage = 2

            If strFullName <> "" Then
                AddItemToList(strFullName, _
                           "", _
                          "", _
                           strType, _
                          strDescription, _
                          intImage)

            End If
        Next

        For Each colItem In ListView1.Columns
            colItem.Width = -2
        Next
        ListView1.Columns(1).Width = 100


        acCurrent = Nothing

    End Sub
    ''' <summary>
    ''' Lists the DAO TableDefs of CurrentDb, labelling each by where its data is linked from and
    ''' hiding system-like tables unless Access's own "Show System Objects" option is on.
    ''' </summary>
    Private Sub EnumerateTables()
        Dim dbCurrent As DAO.Database
        Dim colItem As ColumnHeader

        dbCurrent = m_app.CurrentDb


        If bolShowAccessItems = True Then
            If bolLanguage = True Then
                AddItemToList(" Erstellt eine Tabelle in der Entwurfsansicht", "", "", "", "", 1)
                AddItemToList(" Erstellt eine Tabelle in der Datenblattansicht", "", "", "", "", 1)
            Else
                AddItemToList(" Create table in Design view", "", "", "", "", 1)
                AddItemToList(" Create table by entering data", "", "", "", "", 1)
            End If
        End If

        Dim x As Integer
        Dim intImage As Integer
        Dim strType As String
        Dim strDescription As String
        Dim strFullName As String

        Dim bolShowSys As Object
        ' Read from Access on every fill, so changing that Access option changes the next listing;
        ' as an Object it is converted to Boolean when tested below.
        bolShowSys = m_app.CurrentProject.Application.GetOption("Show System Objects")

        For x = 0 To dbCurrent.TableDefs.Count - 1

            ' strType holds the Connect string first; a local table has an empty one, and its
            ' first four characters pick the label and image below.
            strType = dbCurrent.TableDefs(x).Properties("Connect").Value

            If bolLanguage = True Then

                ' Example: a Connect string beginning "Text" gives "Tabelle: Text verknüpft" and
                ' image 0; any prefix not listed counts as an unknown link with image 3.
                Select Case Microsoft.VisualBasic.Left(strType, 4)
                    Case ""
                        strType = "Tabelle"
                        intImage = 2
                    Case ";DAT"
                        strType = "Tabelle: Access (verknüpft)"
                        intImage = 3
                    Case "Exce"
                        strType = "Tabelle: Excel verknüpft"
                        intImage = 4
                    Case "Text"
                        strType = "Tabelle: Text verknüpft"
                        intImage = 0
                    Case Else
                        strType = "Tabelle: verknüpft(unbekannt)"
                        intImage = 3
                End Select

            Else

                Select Case Microsoft.VisualBasic.Left(strType, 4)
                    Case ""
                        strType = "Table"
                        intImage = 2
                    Case ";DAT"
                        strType = "Table: Linked Access"
                        intImage = 3
                    Case "Exce"
                        strType = "Table: Linked Excel"
                        intImage = 4
                    Case "Text"
                        strType = "Table: Linked Text"
                        intImage = 0
                    Case Else
                        strType = "Table: Linked (unknown)"
                        intImage = 3
                End Select
            End If


            ' With system objects shown, only "~TMP" names are dropped.
            If bolShowSys Then
                If Microsoft.VisualBasic.Left(dbCurrent.TableDefs(x).Name, 4) <> "~TMP" Then
                    strFullName = dbCurrent.TableDefs(x).Name
                Else
                    strFullName = ""
                End If

            Else
                ' Otherwise three tests must all pass: none of the bits in mask &H80000003 may be
                ' set in Attributes, the name may not begin with "usys" in any letter case, and it
                ' may not begin with "~TMP".
                If (dbCurrent.TableDefs(x).Attributes And &H80000003) = 0 Then
                    If LCase(Microsoft.VisualBasic.Left(dbCurrent.TableDefs(x).Name, 4)) <> "usys" Then
                        If Microsoft.VisualBasic.Left(dbCurrent.TableDefs(x).Name, 4) <> "~TMP" Then
                            strFullName = dbCurrent.TableDefs(x).Name
                        Else
                            strFullName = ""
                        End If
                    Else
                        strFullName = ""
                    End If
                Else
                    strFullName = ""
                End If

            End If
            Try
                ' A table without a Description property throws, and the Catch turns that into an
                ' empty description.
                strDescription = dbCurrent.TableDefs(x).Properties("Description").Value
            Catch ex As Exception
                strDescription = ""
            End Try


            If strFullName <> "" Then
                If bolLanguage = True Then
                    AddItemToList(strFullName, _
                                         Format(dbCurrent.TableDefs(x).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
                                          Format(dbCurrent.TableDefs(x).DateCreated, "yyyy.MM.dd H:mm:ss"), _
                                             strType, _
                                              strDescription, _
                                               intImage)
                Else
                    AddItemToList(strFullName, _
                                         Format(dbCurrent.TableDefs(x).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
                                          Format(dbCurrent.TableDefs(x).DateCreated, "yyyy/MM/dd H:mm:ss"), _
                                             strType, _
                                              strDescription, _
                                               intImage)

                End If

            End If

        Next

        For Each colItem In ListView1.Columns
            colItem.Width = -2
        Next
        ListView1.Columns(1).Width = 100

        dbCurrent = Nothing

    End Sub
#End Region

#Region "MainButtons"
    ''' <summary>
    ''' Toggles ListView1 between List and Details. bolListe True means Details is showing, and
    ''' bolDetails is always set to its opposite. The new view is saved as "LastView", "0" for List
    ''' and "1" for Details.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clearing strSelItem forgets any selection made before the view change.
        strSelItem = ""
        Dim col As ColumnHeader
        If bolListe = True Then
            Button2.FlatAppearance.BorderSize = 0
            Button1.FlatAppearance.BorderSize = 1

            ' The gold background and border mark the button of the view now active.
            Button1.BackColor = Color.Gold
            Button2.BackColor = Me.BackColor
            bolListe = False
            bolDetails = True
            SaveSetting(strAppName, "Options", "LastView", "0")
            ListView1.View = View.List
        Else
            Button2.FlatAppearance.BorderSize = 1
            Button1.FlatAppearance.BorderSize = 0
            Button1.BackColor = Me.BackColor
            Button2.BackColor = Color.Gold
            bolListe = True
            bolDetails = False
            SaveSetting(strAppName, "Options", "LastView", "1")
            ' Columns matter only in Details view, so they are resized only when switching to it.
            ListView1.View = View.Details
            For Each col In ListView1.Columns
                col.Width = -2
            Next
            ListView1.Columns(1).Width = 100

        End If
    End Sub

    ''' <summary>
    ''' Same toggle as Button1_Click but keyed on bolDetails, so clicking either button always
    ''' switches to the other view and saves the same "LastView" values.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        strSelItem = ""
        Dim col As ColumnHeader
        If bolDetails = True Then
            Button2.BackColor = Color.Gold
            Button2.FlatAppearance.BorderSize = 1
            Button1.FlatAppearance.BorderSize = 0

            Button1.BackColor = Me.BackColor
            bolListe = True
            bolDetails = False
            SaveSetting(strAppName, "Options", "LastView", "1")
            ListView1.View = View.Details
            For Each col In ListView1.Columns
                col.Width = -2
            Next
            ListView1.Columns(1).Width = 100

        Else
            Button2.FlatAppearance.BorderSize = 0
            Button1.FlatAppearance.BorderSize = 1
            Button2.BackColor = Me.BackColor
            Button1.BackColor = Color.Gold
            bolListe = False
            bolDetails = True
            SaveSetting(strAppName, "Options", "LastView", "0")
            ListView1.View = View.List

        End If
    End Sub

    ''' <summary>
    ''' The hover handlers show a one-pixel flat border while the mouse moves over a button and
    ''' remove it when the mouse leaves.
    ''' </summary>
    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub btnNew_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnNew.MouseMove
        btnNew.FlatAppearance.BorderSize = 1
    End Sub

    Private Sub btnDelete_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDelete.MouseMove
        btnDelete.FlatAppearance.BorderSize = 1
    End Sub

    Private Sub btnEntwurf_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntwurf.MouseLeave
        btnEntwurf.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub btnEntwurf_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnEntwurf.MouseMove
        btnEntwurf.FlatAppearance.BorderSize = 1
    End Sub

    Private Sub btnOeffnen_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOeffnen.MouseLeave
        btnOeffnen.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub btnOeffnen_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOeffnen.MouseMove
        btnOeffnen.FlatAppearance.BorderSize = 1
    End Sub
#End Region

''' <summary>
''' Leaves every context menu item hidden but enabled, so making an item visible again is enough for
''' it to be usable.
''' </summary>
Private Sub ContextNotVisible()
        Dim itm As ToolStripItem
        For Each itm In ContextMenuStrip1.Items
            itm.Visible = False
            itm.Enabled = True
        Next

    End Sub

End Class
