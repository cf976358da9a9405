' Fills the form's ListView1 with the objects of the open Access project: modules, forms, reports,
' data access pages and database diagrams. Each row goes through AddItemToList with a name, two
' formatted dates, a type label, a description and an integer id. The "Mdb" variants first collect
' names from CurrentProject into an array, then read dates and descriptions from the matching DAO
' container of CurrentDb under On Error handling. The other variants read each AccessObject
' directly inside Try/Catch. The flags bolLanguage, bolShowAccessItems and bolShowClassModules
' choose the label language and date separator, add leading command rows, and split modules by
' kind.
#Region " Options "

Option Explicit On 
Option Strict On
#End Region

#Region " Imports "

Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Office.Interop.Access
Imports Microsoft.Office.Core
Imports Microsoft.Vbe

#End Region

Partial Public Class frmDBWindow
	Inherits System.Windows.Forms.Form

#Region " Private Data "
#End Region

#Region " WinAPI-Declarations "
#End Region

#Region " Methods "

	''' <summary>
	''' Fills a 2-D table with columns 0 name, 1 type label and 2 id as text, taking rows from
	''' AllModules in order. A second pass then looks up each nonblank name in the DAO "Modules"
	''' container for its description and dates, adds the row, sizes the columns and sorts by the
	''' first column.
	''' </summary>
	Private Sub FillModulesMdb()

		Dim objPrj As DAO.Container
		Dim db As DAO.Database
		Dim col As ColumnHeader
		Dim index As Integer
		Dim j As Integer
		Dim tbl(,) As String
		Dim doc As AccessObject
		Dim name As String
		Dim desc As String
		Dim id As Integer
		Dim art As String

		' Error 3270 is DAO's "property not found". The handler below blanks the description and
		' resumes after the failing statement. Any other error is shown and ends the fill with
		' only the rows already added.
		On Error GoTo Err_LoadFrom

		db = m_app.CurrentDb
		objPrj = db.Containers("Modules")

		' Anzahl is the last row index, not a count. For example, 3 container documents give
		' Anzahl 2 and table rows 0 to 2.
		Dim Anzahl As Integer = objPrj.Documents.Count - 1
		ReDim tbl(Anzahl, 2)

		index = 0
		For Each doc In m_app.CurrentProject.AllModules

			' With class modules shown, getModulArt decides the kind: "Modul" gets id 9,
			' "Klassenmodul" gets 10, and anything else gets 1.
			If bolShowClassModules Then
				art = getModulArt(doc.Name)

				If bolLanguage Then
					If art = "Modul" Then
						tbl(index, 1) = art
						id = 9
						tbl(index, 2) = id.ToString
					ElseIf art = "Klassenmodul" Then
						tbl(index, 1) = art
						id = 10
						tbl(index, 2) = id.ToString
					Else
						id = 1
						tbl(index, 1) = ""
						tbl(index, 2) = id.ToString
					End If
				Else
					' In English mode the German kind returned by getModulArt is translated before
					' it is stored, so the comparisons still use the German words.
					If art = "Modul" Then
						art = "Module"
						tbl(index, 1) = art
						id = 9
						tbl(index, 2) = id.ToString
					ElseIf art = "Klassenmodul" Then
						art = "Class Module"
						tbl(index, 1) = art
						id = 10
						tbl(index, 2) = id.ToString
					Else
						id = 1
						tbl(index, 2) = id.ToString
					End If
				End If

			Else
				' Without the split, every module shares one combined label and id 9.
				If bolLanguage Then
					art = "Modul / Klassenmodul"
					tbl(index, 1) = art
				Else
					art = "Module / Class Module"
					tbl(index, 1) = art
				End If
				id = 9
				tbl(index, 2) = id.ToString
			End If

			' Names starting with "~TMP" are stored as blank, so the second pass skips them;
			' "~TMPX" becomes "" while still taking a table row.
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If
			tbl(index, 0) = name
			index += 1
		Next

		' The second pass walks every row up to Anzahl. Rows with a blank name are skipped, and so
		' are rows never filled, because VB treats Nothing as equal to "".
		For j = 0 To Anzahl
			If tbl(j, 0) <> "" Then

				' A module without a Description property raises 3270. The handler blanks desc and
				' resumes at the AddItemToList call, so the row is still added.
				desc = CStr(objPrj.Documents(tbl(j, 0)).Properties("Description").Value)
				If bolLanguage Then
					' German mode writes dates as yyyy.MM.dd and English mode as yyyy/MM/dd, both
					' with the hour unpadded; the dates come from the DAO document, not from the
					' AccessObject.
					AddItemToList(tbl(j, 0), Format(objPrj.Documents(tbl(j, 0)).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j, 0)).DateCreated, "yyyy.MM.dd H:mm:ss"), tbl(j, 1), desc, _
										CInt(tbl(j, 2)))
				Else
					AddItemToList(tbl(j, 0), Format(objPrj.Documents(tbl(j, 0)).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j, 0)).DateCreated, "yyyy/MM/dd H:mm:ss"), tbl(j, 1), desc, _
										CInt(tbl(j, 2)))
				End If
			End If

		Next

		' Width -2 sizes each column to its header. The second column is then pinned to 100
		' pixels, and that step must come after the loop, or the autosize would undo it.
		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

		' Initialize the column sorter.
		lvwColumnSorter.SortColumn = 0
		lvwColumnSorter.Order = SortOrder.Ascending
		' Only this fill sorts the ListView at the end. The other Mdb fills sort their name arrays
		' with Array.Sort before adding rows.
		ListView1.Sort()

		' Leaving here keeps normal flow from falling into the error handler below.
		Exit Sub

Err_LoadFrom:

		Select Case Err.Number

			Case 3270
				desc = ""
				Resume Next

			' After the message the Sub ends, so column sizing and sorting are skipped and the
			' list keeps only the rows added so far.
			Case Else
				MsgBox(Err.Description, MsgBoxStyle.Information)

		End Select

	End Sub

	''' <summary>
	''' Lists modules without DAO, taking the description and DateModified straight from each
	''' AccessObject. Rows are added in AllModules order, and no final sort happens here.
	''' </summary>
	Private Sub FillModules()

		Dim col As ColumnHeader
		Dim doc As AccessObject
		Dim art As String
		Dim desc As String
		Dim id As Integer
		Dim name As String

		For Each doc In m_app.CurrentProject.AllModules
			' A failed Description read is caught for each object separately, so one module
			' without the property blanks only its own description and the loop goes on.
			Try
				desc = CStr(doc.Properties("Description").Value)
			Catch e As Exception
				desc = ""
			End Try
			' Kind and id follow the same rules as in FillModulesMdb: 9 for "Modul", 10 for
			' "Klassenmodul" and 1 otherwise. In English mode only the two known kinds are
			' translated.
			If bolShowClassModules Then
				art = getModulArt(doc.Name)
				If bolLanguage Then
					If art = "Modul" Then
						id = 9
					ElseIf art = "Klassenmodul" Then
						id = 10
					Else
						id = 1
					End If
				Else
					If art = "Modul" Then
						art = "Module"
						id = 9
					ElseIf art = "Klassenmodul" Then
						art = "Class Module"
						id = 10
					Else
						id = 1
					End If
				End If
			Else
				If bolLanguage Then
					art = "Modul / Klassenmodul"
				Else
					art = "Module / Class Module"
				End If
				id = 9

			End If
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If
			' Temporary "~TMP" objects get a blank name here and are never added.
			If name <> "" Then
				If bolLanguage Then
					AddItemToList(name, Format(doc.DateModified, "yyyy.MM.dd H:mm:ss"), Format(doc.DateCreated, "yyyy.MM.dd H:mm:ss"), _
										art, desc, id)
				Else
					AddItemToList(name, Format(doc.DateModified, "yyyy/MM/dd H:mm:ss"), Format(doc.DateCreated, "yyyy/MM/dd H:mm:ss"), _
										art, desc, id)
				End If
			End If
		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

	End Sub

	''' <summary>
	''' Lists reports from AllReports with id 6 and one fixed type label. When bolShowAccessItems is
	''' set, it first adds two command rows with id 1 and every other column empty.
	''' </summary>
	Private Sub FillReports()
		Dim index As Integer
		Dim name As String
		Dim col As ColumnHeader
		Dim doc As AccessObject
		Dim str As String
		Dim desc As String
		If bolShowAccessItems Then
			If bolLanguage Then
				AddItemToList(" Erstellt einen Bericht in der Entwurfansicht", "", "", "", "", 1)
				AddItemToList(" Erstellt einen Bericht unter Verwendung des Assistenten", "", "", "", "", 1)
			Else
				AddItemToList(" Create report in Design view", "", "", "", "", 1)
				AddItemToList(" Create report by using wizard", "", "", "", "", 1)
			End If
		End If

		' Every report row gets id 6, the same id that FillReportsMdb uses.
		index = 6
		If bolLanguage Then
			str = "Bericht"
		Else
			str = "Report"
		End If

		For Each doc In m_app.CurrentProject.AllReports
			Try
				desc = CStr(doc.Properties("Description").Value)
			Catch e As Exception
				desc = ""
			End Try
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If

			If name <> "" Then
				If bolLanguage Then
					AddItemToList(name, Format(doc.DateModified, "yyyy.MM.dd H:mm:ss"), Format(doc.DateCreated, "yyyy.MM.dd H:mm:ss"), _
										str, desc, index)
				Else
					AddItemToList(name, Format(doc.DateModified, "yyyy/MM/dd H:mm:ss"), Format(doc.DateCreated, "yyyy/MM/dd H:mm:ss"), _
										str, desc, index)
				End If
			End If
		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

	End Sub

	''' <summary>
	''' Lists database diagrams from CurrentData rather than CurrentProject, with id 18. The date
	''' and description columns are passed as empty strings, since neither is read here.
	''' </summary>
	Private Sub FillDBDiagramme()

		Dim col As ColumnHeader
		Dim doc As AccessObject
		Dim str As String
		Dim index As Integer
		Dim name As String

		If bolShowAccessItems Then
			If bolLanguage Then
				AddItemToList(" Erstellt ein Diagramm unter Verwendung des Designers", "", "", "", "", 1)
			Else
				AddItemToList(" Create database diagram in designer", "", "", "", "", 1)
			End If
		End If

		' One command row, shown only when bolShowAccessItems is set, comes before the diagrams.
		index = 18
		If bolLanguage Then
			str = "Diagramm"
		Else
			str = "Diagram"
		End If

		For Each doc In m_app.CurrentData.AllDatabaseDiagrams
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If
			If name <> "" Then
				AddItemToList(name, "", "", str, "", index)
			End If
		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

	End Sub

	''' <summary>
	''' Collects form names into a 1-D array and sorts it. Each nonblank name is then looked up in
	''' the DAO "Forms" container for its description and dates, and added with id 5.
	''' </summary>
	Private Sub FillFormsMdb()

		Dim objPrj As DAO.Container
		Dim db As DAO.Database
		Dim col As ColumnHeader
		Dim index As Integer
		Dim j As Integer
		Dim tbl() As String
		Dim doc As AccessObject
		Dim name As String
		Dim desc As String
		Dim id As Integer
		Dim typ As String

		On Error GoTo Err_LoadFrom

		db = m_app.CurrentDb
		objPrj = db.Containers("Forms")

		Dim Anzahl As Integer = objPrj.Documents.Count - 1
		ReDim tbl(Anzahl)

		index = 0
		' Command rows are added before the sorted forms, so they stay above the sorted rows
		' unless the list is sorted again later.
		If bolShowAccessItems Then
			If bolLanguage Then
				AddItemToList(" Erstellt ein Formular in der Entwurfansicht", "", "", "", "", 1)
				AddItemToList(" Erstellt ein Formular unter Verwendung des Assistenten", "", "", "", "", 1)
			Else
				AddItemToList(" Create form in Design view", "", "", "", "", 1)
				AddItemToList(" Create form by using wizard", "", "", "", "", 1)
			End If
		End If

		id = 5
		If bolLanguage Then
			typ = "Formular"
		Else
			typ = "Form"
		End If

		For Each doc In m_app.CurrentProject.AllForms
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If
			tbl(index) = name
			index += 1
		Next

		' Sorting moves blank names and unfilled Nothing slots to the front, where the loop skips
		' them. For example, {"B", "", "A"} becomes {"", "A", "B"}.
		System.Array.Sort(tbl)

		For j = 0 To Anzahl
			If tbl(j) <> "" Then

				' A missing Description property leads to error 3270 and a blank desc, as in
				' FillModulesMdb, and the form is still listed.
				desc = CStr(objPrj.Documents(tbl(j)).Properties("Description").Value)
				If bolLanguage Then
					AddItemToList(tbl(j), Format(objPrj.Documents(tbl(j)).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j)).DateCreated, "yyyy.MM.dd H:mm:ss"), typ, desc, id)
				Else
					AddItemToList(tbl(j), Format(objPrj.Documents(tbl(j)).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j)).DateCreated, "yyyy/MM/dd H:mm:ss"), typ, desc, id)
				End If
			End If

		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

		Exit Sub

Err_LoadFrom:

		Select Case Err.Number

			Case 3270
				desc = ""
				Resume Next

			' Any other error shows its message and ends the fill without sizing the columns.
			Case Else
				MsgBox(Err.Description, MsgBoxStyle.Information)

		End Select

	End Sub

	''' <summary>
	''' Works like FillFormsMdb but reads the DAO "Reports" container and AllReports, with id 6 and
	''' the report command rows.
	''' </summary>
	Private Sub FillReportsMdb()

		Dim objPrj As DAO.Container
		Dim db As DAO.Database
		Dim col As ColumnHeader
		Dim index As Integer
		Dim j As Integer
		Dim tbl() As String
		Dim doc As AccessObject
		Dim name As String
		Dim desc As String
		Dim id As Integer
		Dim typ As String

		On Error GoTo Err_LoadFrom

		db = m_app.CurrentDb
		objPrj = db.Containers("Reports")

		Dim Anzahl As Integer = objPrj.Documents.Count - 1
		ReDim tbl(Anzahl)

		index = 0
		If bolShowAccessItems Then
			If bolLanguage Then
				AddItemToList(" Erstellt einen Bericht in der Entwurfansicht", "", "", "", "", 1)
				AddItemToList(" Erstellt einen Bericht unter Verwendung des Assistenten", "", "", "", "", 1)
			Else
				AddItemToList(" Create report in Design view", "", "", "", "", 1)
				AddItemToList(" Create report by using wizard", "", "", "", "", 1)
			End If
		End If

		id = 6
		If bolLanguage Then
			typ = "Bericht"
		Else
			typ = "Report"
		End If

		For Each doc In m_app.CurrentProject.AllReports
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If
			tbl(index) = name
			index += 1
		Next

		' The sort happens before any DAO lookup, so rows appear in name order no matter how
		' AllReports enumerates them.
		System.Array.Sort(tbl)

		For j = 0 To Anzahl
			If tbl(j) <> "" Then

				desc = CStr(objPrj.Documents(tbl(j)).Properties("Description").Value)
				If bolLanguage Then
					AddItemToList(tbl(j), Format(objPrj.Documents(tbl(j)).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j)).DateCreated, "yyyy.MM.dd H:mm:ss"), typ, desc, id)
				Else
					AddItemToList(tbl(j), Format(objPrj.Documents(tbl(j)).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j)).DateCreated, "yyyy/MM/dd H:mm:ss"), typ, desc, id)
				End If
			End If

		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

		Exit Sub

Err_LoadFrom:

		Select Case Err.Number

			Case 3270
				desc = ""
				Resume Next

			Case Else
				MsgBox(Err.Description, MsgBoxStyle.Information)

		End Select

	End Sub

	''' <summary>
	''' Lists forms straight from AllForms with id 5, adding the two form command rows first when
	''' bolShowAccessItems is set; no sort is applied.
	''' </summary>
	Private Sub FillForms()
		Dim index As Integer
		Dim name As String
		Dim col As ColumnHeader
		Dim doc As AccessObject
		Dim str As String
		Dim desc As String
		If bolShowAccessItems Then
			If bolLanguage Then
				AddItemToList(" Erstellt ein Formular in der Entwurfansicht", "", "", "", "", 1)
				AddItemToList(" Erstellt ein Formular unter Verwendung des Assistenten", "", "", "", "", 1)
			Else
				AddItemToList(" Create form in Design view", "", "", "", "", 1)
				AddItemToList(" Create form by using wizard", "", "", "", "", 1)
			End If
		End If

		index = 5
		If bolLanguage Then
			str = "Formular"
		Else
			str = "Form"
		End If

		' Each description read is guarded on its own, so a form without the property is listed
		' with a blank description.
		For Each doc In m_app.CurrentProject.AllForms
			Try
				desc = CStr(doc.Properties("Description").Value)
			Catch e As Exception
				desc = ""
			End Try
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If

			If name <> "" Then
				If bolLanguage Then
					AddItemToList(name, Format(doc.DateModified, "yyyy.MM.dd H:mm:ss"), Format(doc.DateCreated, "yyyy.MM.dd H:mm:ss"), _
										str, desc, index)
				Else
					AddItemToList(name, Format(doc.DateModified, "yyyy/MM/dd H:mm:ss"), Format(doc.DateCreated, "yyyy/MM/dd H:mm:ss"), _
										str, desc, index)
				End If
			End If
		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

	End Sub

	''' <summary>
	''' Works like the other Mdb fills but uses the DAO "DataAccessPages" container and id 7. No
	''' command rows are added for this kind.
	''' </summary>
	Private Sub FillDataAccessPageMdb()

		Dim objPrj As DAO.Container
		Dim db As DAO.Database
		Dim col As ColumnHeader
		Dim index As Integer
		Dim j As Integer
		Dim tbl() As String
		Dim doc As AccessObject
		Dim name As String
		Dim desc As String
		Dim id As Integer
		Dim typ As String

		On Error GoTo Err_LoadFrom

		db = m_app.CurrentDb
		objPrj = db.Containers("DataAccessPages")

		Dim Anzahl As Integer = objPrj.Documents.Count - 1
		ReDim tbl(Anzahl)

		index = 0

		id = 7
		If bolLanguage Then
			typ = "Datenzugriffseite"
		Else
			typ = "Data Access Page"
		End If

		For Each doc In m_app.CurrentProject.AllDataAccessPages
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If
			tbl(index) = name
			index += 1
		Next

		' Sorting puts blank and unfilled entries first, and the loop skips them.
		System.Array.Sort(tbl)

		For j = 0 To Anzahl
			If tbl(j) <> "" Then

				desc = CStr(objPrj.Documents(tbl(j)).Properties("Description").Value)
				If bolLanguage Then
					AddItemToList(tbl(j), Format(objPrj.Documents(tbl(j)).LastUpdated, "yyyy.MM.dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j)).DateCreated, "yyyy.MM.dd H:mm:ss"), typ, desc, id)
				Else
					AddItemToList(tbl(j), Format(objPrj.Documents(tbl(j)).LastUpdated, "yyyy/MM/dd H:mm:ss"), _
										Format(objPrj.Documents(tbl(j)).DateCreated, "yyyy/MM/dd H:mm:ss"), typ, desc, id)
				End If
			End If

		Next

		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

		Exit Sub

Err_LoadFrom:

		Select Case Err.Number

			Case 3270
				desc = ""
				Resume Next

			Case Else
				MsgBox(Err.Description, MsgBoxStyle.Information)

		End Select

	End Sub

	''' <summary>
	''' Lists data access pages straight from AllDataAccessPages with id 7. There are no command
	''' rows and no sort.
	''' </summary>
	Private Sub FillDataAccessPage()
		Dim index As Integer
		Dim name As String
		Dim col As ColumnHeader
		Dim doc As AccessObject
		Dim str As String
		Dim desc As String
		index = 7
		If bolLanguage Then
			str = "Datenzugriffseite"
		Else
			str = "Data Access Page"
		End If

		For Each doc In m_app.CurrentProject.AllDataAccessPages
			Try
				desc = CStr(doc.Properties("Description").Value)
			Catch e As Exception
				desc = ""
			End Try
			If Microsoft.VisualBasic.Left(doc.Name, 4) <> "~TMP" Then
				name = doc.Name
			Else
				name = ""
			End If

			' Only non-temporary pages reach AddItemToList. The date format follows bolLanguage,
			' as in the other fills.
			If name <> "" Then
				If bolLanguage Then
					AddItemToList(name, Format(doc.DateModified, "yyyy.MM.dd H:mm:ss"), Format(doc.DateCreated, "yyyy.MM.dd H:mm:ss"), _
										str, desc, index)
				Else
					AddItemToList(name, Format(doc.DateModified, "yyyy/MM/dd H:mm:ss"), Format(doc.DateCreated, "yyyy/MM/dd H:mm:ss"), _
										str, desc, index)
				End If
			End If
		Next

		' Column sizing happens after all rows are added, so the widths fit the final header set,
		' with the second column fixed at 100.
		For Each col In ListView1.Columns
			col.Width = -2
		Next

		ListView1.Columns(1).Width = 100

		doc = Nothing

	End Sub

#End Region


End Class
