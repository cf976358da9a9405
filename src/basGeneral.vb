' Holds the add-in's shared state and helper routines: the Access application, the ribbon, the
' last opened form, option flags and the loaded language tables. The helpers classify objects in
' an Access project against SQL Server's sysObjects through ADO. They also report the file format
' or creating version, and load label text from Langfile.mdb beside the add-in assembly. Most
' routines read m_app, so they need OnConnection to have set it. The language arrays are filled
' only by ReadLanguage, which calls ReadLanguageDBC before returning.
Option Explicit On

Imports Microsoft.Office.Interop
Imports Office = Microsoft.Office

Module basGeneral
    ''' <summary>
    ''' Also serves as the registry application name for GetSetting in OnConnection.
    ''' </summary>
    Public strAppName As String = "AccDBWindow2010"

    'Access Application
    Public m_app As Access.Application
    Public m_AccApp As Access.Application

    'Office Ribbon
    Public gobjRibbon As Office.Core.IRibbonUI

    ''' <summary>
    ''' Last form opened from the ribbon button. OnBeginShutdown and FileValidator close it, and
    ''' FileValidator does so when a different file becomes current.
    ''' </summary>
    Public frmSave As System.Windows.Forms.Form

#Region "Functions"
    ''' <summary>
    ''' Guarantees a trailing backslash so a file name can be appended directly. For example,
    ''' "C:\AddIn" becomes "C:\AddIn\", while "C:\AddIn\" is returned unchanged.
    ''' </summary>
    Public Function GetAppPath() As String
        Dim strAppPath As String
        Dim strAssemblyPath As String

        strAssemblyPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

        If strAssemblyPath.EndsWith("\") Then
            strAppPath = strAssemblyPath
        Else
            strAppPath = strAssemblyPath & "\"
        End If

        Return strAppPath
    End Function

    ''' <summary>
    ''' Runs a parameterized query for an object of type 'S' with the given name on the current
    ''' project's ADO connection. Any matching row, "dtproperties" included, gives True, and no row
    ''' gives False. On error it shows the message and returns the default False.
    ''' </summary>
    Public Function IsADPSystemTable(ByVal strTbl As String) As Boolean
        On Error GoTo Err_IsADPSystemTable

        Dim cmd As New ADODB.Command
        Dim rs As ADODB.Recordset
        Dim strSQL As String

        strSQL = "    SELECT  Id,"
        strSQL = strSQL & "        user_name(uid)          AS [Schema],"
        strSQL = strSQL & "         name,"
        strSQL = strSQL & "         CASE WHEN xtype = 'S'"
        strSQL = strSQL & "              THEN 'System'"
        strSQL = strSQL & "              Else 'User'"
        strSQL = strSQL & "         END                     AS Type"
        strSQL = strSQL & " FROM dbo.sysObjects"
        strSQL = strSQL & " WHERE   type ='S' AND name = ?"

        With cmd
            .ActiveConnection = m_app.CurrentProject.Connection
            .CommandText = strSQL
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            ' The & "" turns a Nothing name into an empty string, and the size is the name length
            ' plus one.
            .Parameters.Append(.CreateParameter("name", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(strTbl) + 1, strTbl & ""))
            rs = .Execute()
        End With

        If Not rs Is Nothing Then
            If rs.EOF Then
                IsADPSystemTable = False
            ElseIf rs.Fields("name").Value.ToString = "dtproperties" Then
                IsADPSystemTable = True
            Else
                IsADPSystemTable = True
            End If
        End If

Exit_IsADPSystemTable:
        On Error Resume Next
        rs = Nothing
        cmd = Nothing
        Exit Function

Err_IsADPSystemTable:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Exit_IsADPSystemTable
    End Function

    ''' <summary>
    ''' Maps the object's type label to a code: System 1, View 2, StoredP 3, Function 4,
    ''' TableFunction 5, User 6. No matching row, or an error after the message box, leaves 0. For
    ''' example, a view with xtype 'V' gets label 'View' and returns 2.
    ''' </summary>
    Public Function GetQueryArt(ByVal strQryName As String) As Integer
        On Error GoTo Err_GetQueryArt

        Dim cmd As New ADODB.Command
        Dim rs As ADODB.Recordset
        Dim strSQL As String

        strSQL = "    SELECT  Id,"
        strSQL = strSQL & "        user_name(uid)          AS [Schema],"
        strSQL = strSQL & "         name,"
        strSQL = strSQL & "         CASE WHEN xtype = 'S'"
        strSQL = strSQL & "              THEN 'System'"
        strSQL = strSQL & "              WHEN xtype ='V'"
        strSQL = strSQL & "              THEN 'View'"
        strSQL = strSQL & "              WHEN xtype ='P'"
        strSQL = strSQL & "              THEN 'StoredP'"
        strSQL = strSQL & "              WHEN xtype ='FN'"
        strSQL = strSQL & "              THEN 'Function'"
        strSQL = strSQL & "              WHEN xtype ='FT'"
        strSQL = strSQL & "              THEN 'TableFunction'"
        strSQL = strSQL & "              Else 'User'"
        strSQL = strSQL & "         END                     AS Type"
        strSQL = strSQL & " FROM dbo.sysObjects"
        ' The CASE above labels every xtype outside its list as 'User', so table rows matched by
        ' 'U' here return 6.
        strSQL = strSQL & " WHERE type IN ('S', 'U', 'V', 'P', 'FN', 'FT')AND name = ?"

        With cmd
            .ActiveConnection = m_app.CurrentProject.Connection
            .CommandText = strSQL
            .CommandType = ADODB.CommandTypeEnum.adCmdText
            .Parameters.Append(.CreateParameter("name", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(strQryName) + 1, strQryName & ""))
            rs = .Execute()
        End With

        If Not rs Is Nothing Then
            If rs.EOF Then
                GetQueryArt = 0
            Else
                rs.MoveFirst()
                Select Case rs.Fields("type").Value.ToString
                    Case "System"
                        GetQueryArt = 1
                    Case "View"
                        GetQueryArt = 2
                    Case "StoredP"
                        GetQueryArt = 3
                    Case "Function"
                        GetQueryArt = 4
                    Case "TableFunction"
                        GetQueryArt = 5
                    Case "User"
                        GetQueryArt = 6
                End Select
            End If
        End If

Exit_GetQueryArt:
        On Error Resume Next
        rs = Nothing
        cmd = Nothing
        Exit Function

Err_GetQueryArt:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Exit_GetQueryArt
    End Function

    ''' <summary>
    ''' Only the enumeration of AllViews matters; the loop body is empty. If it completes, the
    ''' result is True. Error 2467 sets False, and any other error also leaves the Boolean default
    ''' False.
    ''' </summary>
    Public Function CheckADP() As Boolean
        On Error GoTo Err_CheckADP

        Dim obj As Access.AccessObject

        For Each obj In m_app.CurrentData.AllViews
        Next

        CheckADP = True

Exit_CheckADP:
        Exit Function

Err_CheckADP:
        Select Case Err.Number
            Case 2467
                CheckADP = False
        End Select
        Resume Exit_CheckADP
    End Function

    ''' <summary>
    ''' Turns the project's FileFormat into a display name. Any format not listed falls back to
    ''' "Microsoft Access".
    ''' </summary>
    Public Function GetCreatedVersionADP() As String
        Dim strRet As String

        Select Case m_app.CurrentProject.FileFormat
            Case Access.AcFileFormat.acFileFormatAccess2
                strRet = "Microsoft Access 2"
            Case Access.AcFileFormat.acFileFormatAccess95
                strRet = "Microsoft Access 95"
            Case Access.AcFileFormat.acFileFormatAccess97
                strRet = "Microsoft Access 97"
            Case Access.AcFileFormat.acFileFormatAccess2000
                strRet = "Microsoft Access 2000"
            Case Access.AcFileFormat.acFileFormatAccess2002
                strRet = "Access 2002 - 2003"
            Case Access.AcFileFormat.acFileFormatAccess2007
                strRet = "Microsoft Access 2007"
            Case Else
                strRet = "Microsoft Access"
        End Select

        Return strRet
    End Function

    ''' <summary>
    ''' Returns 0 when m_app or CurrentDb is Nothing, when the property lookup throws, or when the
    ''' version prefix is unknown. Warnings are switched off for the lookup and switched back on in
    ''' Finally on every path.
    ''' </summary>
    Public Function GetCreatedVersion() As Integer
        Dim bolRowLimit As Boolean
        Dim intVersion As Integer

        If Not m_app Is Nothing AndAlso Not m_app.CurrentDb Is Nothing Then
            Dim db As DAO.Database = m_app.CurrentDb
            m_app.DoCmd.SetWarnings(False)
            Try
                Dim prp As DAO.Property
                Dim strVersion As String

                prp = db.Properties("AccessVersion")
                strVersion = CStr(prp.Value)

                ' Only the first two characters of AccessVersion count. For example, "08.50" gives
                ' "08", and the Row Limit scan then yields 10 if that property exists and 9
                ' otherwise.
                Select Case Left(strVersion, 2)
                    Case "02"
                        intVersion = 2
                    Case "06"
                        intVersion = 7
                    Case "07"
                        intVersion = 8
                    Case "08"
                        For Each prp In db.Properties
                            If prp.Name = "Row Limit" Then
                                bolRowLimit = True
                                Exit For
                            End If
                        Next
                        intVersion = If(bolRowLimit, 10, 9)
                    Case "09"
                        ' For the "09" prefix the database's Version property decides: "4.0" gives
                        ' 10 and any other value gives 12.
                        prp = db.Properties("Version")
                        strVersion = CStr(prp.Value)
                        If strVersion = "4.0" Then
                            intVersion = 10
                        Else
                            intVersion = 12
                        End If
                    Case Else
                        intVersion = 0
                End Select
            Catch ex As Exception
                intVersion = 0
            Finally
                db = Nothing
                m_app.DoCmd.SetWarnings(True)
            End Try
        End If

        Return intVersion
    End Function

    ''' <summary>
    ''' Opens Langfile.mdb through the Jet OLE DB provider and reads the tblDBC rows whose Form is
    ''' 'Options'. Each row's columns are copied into ArrLangOptionen by column name, and columns
    ''' not named in the Select Case are ignored. It then loads the form's own texts through
    ''' ReadLanguageDBC.
    ''' </summary>
    Public Sub ReadLanguage()
        Dim con As System.Data.OleDb.OleDbConnection
        Dim ds As DataSet
        Dim i As Integer
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetAppPath() & "Langfile.mdb"

        con = New System.Data.OleDb.OleDbConnection
        ds = New DataSet
        i = 0

        con.ConnectionString = strCon
        da = New System.Data.OleDb.OleDbDataAdapter("Select * from tblDBC WHERE Form = 'Options'", con)
        con.Open()
        da.Fill(ds)

        ' ReDim takes an upper bound, so 3 rows give indices 0 to 3 and the last element stays
        ' empty.
        ReDim ArrLangOptionen(ds.Tables(0).Rows.Count)

        Dim row As DataRow
        Dim col As DataColumn
        For Each row In ds.Tables(0).Rows
            For Each col In ds.Tables(0).Columns
                Select Case col.ColumnName
                    Case "Field"
                        ArrLangOptionen(i).strObject = row(col.ColumnName).ToString
                    Case "DE"
                        ArrLangOptionen(i).strDE = row(col.ColumnName).ToString
                    Case "EN"
                        ArrLangOptionen(i).strEN = row(col.ColumnName).ToString
                    Case "TooltipDE"
                        ArrLangOptionen(i).strTTDE = row(col.ColumnName).ToString
                    Case "TooltipEN"
                        ArrLangOptionen(i).strTTEN = row(col.ColumnName).ToString
                End Select
            Next
            i = i + 1
        Next

        con.Close()

        ReadLanguageDBC()
    End Sub

    ''' <summary>
    ''' Same steps as ReadLanguage, but for rows whose Form is 'frmDBWindow', stored in ArrLangDBC.
    ''' It also sizes the array to the row count plus one element.
    ''' </summary>
    Public Sub ReadLanguageDBC()
        Dim con As System.Data.OleDb.OleDbConnection
        Dim ds As DataSet
        Dim i As Integer
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim strCon As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & GetAppPath() & "Langfile.mdb"

        con = New System.Data.OleDb.OleDbConnection
        ds = New DataSet
        i = 0

        con.ConnectionString = strCon
        da = New System.Data.OleDb.OleDbDataAdapter("Select * from tblDBC WHERE Form = 'frmDBWindow'", con)
        con.Open()
        da.Fill(ds)

        ReDim ArrLangDBC(ds.Tables(0).Rows.Count)

        Dim row As DataRow
        Dim col As DataColumn
        For Each row In ds.Tables(0).Rows
            For Each col In ds.Tables(0).Columns
                Select Case col.ColumnName
                    Case "Field"
                        ArrLangDBC(i).strObject = row(col.ColumnName).ToString
                    Case "DE"
                        ArrLangDBC(i).strDE = row(col.ColumnName).ToString
                    Case "EN"
                        ArrLangDBC(i).strEN = row(col.ColumnName).ToString
                    Case "TooltipDE"
                        ArrLangDBC(i).strTTDE = row(col.ColumnName).ToString
                    Case "TooltipEN"
                        ArrLangDBC(i).strTTEN = row(col.ColumnName).ToString
                End Select
            Next
            i = i + 1
        Next

        con.Close()
    End Sub

#End Region

#Region "Public Variables"
    Public intObjSelect As Integer
    Public intLastGroup As Integer

    Public bolShowClassModules As Boolean
    Public bolShowLastGroup As Boolean
    Public bolShowSystemTables As Boolean
    Public bolShowAccessItems As Boolean
    Public bolSaveLastView As Boolean
    Public bolView As Boolean
    Public bolListe As Boolean
    Public bolShowAlways As Boolean
    Public bolShowAlwaysView As Boolean

    ''' <summary>
    ''' Stays empty until a form sets it. Button_OnClick treats an empty caption as "never opened"
    ''' and otherwise searches for a window with this caption.
    ''' </summary>
    Public strFrmCaption As String

    ''' <summary>
    ''' Set once in OnConnection from the registry. True selects the German texts, for example in
    ''' cbGetLabel.
    ''' </summary>
    Public bolLanguage As Boolean
    Public bolADP As Boolean
    Public ArrLangOptionen() As Lang
    Public ArrLangDBC() As Lang

    ''' <summary>
    ''' One row of the language file: strObject comes from the Field column, strDE and strEN hold
    ''' the German and English texts, and strTTDE and strTTEN hold the matching tooltips.
    ''' </summary>
    Public Structure Lang
        Public strObject As String
        Public strEN As String
        Public strDE As String
        Public strTTDE As String
        Public strTTEN As String
    End Structure
#End Region

End Module
