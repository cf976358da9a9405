' Stand-in for Microsoft Access's object model (Microsoft.Office.Interop.Access). It is not Access: it keeps
' the catalogue of one database at a time, read from a plain XML file (see example/Sample.xml), lists it
' through CurrentProject, CurrentData, CurrentDb (DAO), VBE and CurrentProject.Connection (ADODB), and
' DoCmd prints one line for what Access would now do. DeleteObject and Rename change the catalogue;
' Open*, SelectObject and RunMacro raise an error for an object that is not there.
Imports System.Globalization

Namespace Microsoft.Office.Interop.Access

    Public Enum AcObjectType
        acTable = 0
        acQuery = 1
        acForm = 2
        acReport = 3
        acMacro = 4
        acModule = 5
        acDataAccessPage = 6
        acServerView = 7
        acDiagram = 8
        acStoredProcedure = 9
        acFunction = 10
    End Enum

    Public Enum AcView
        acViewNormal = 0
        acViewDesign = 1
        acViewReport = 5
    End Enum

    Public Enum AcFormView
        acNormal = 0
        acDesign = 1
    End Enum

    Public Enum AcOpenDataMode
        acEdit = 1
    End Enum

    Public Enum AcWindowMode
        acWindowNormal = 0
    End Enum

    Public Enum AcDataAccessPageView
        acDataAccessPageBrowse = 0
        acDataAccessPageDesign = 1
    End Enum

    Public Enum AcCommand
        acCmdNewObjectForm = 1
        acCmdProperties = 2
        acCmdVisualBasicEditor = 3
    End Enum

    Public Enum AcFileFormat
        acFileFormatAccess2 = 2
        acFileFormatAccess95 = 7
        acFileFormatAccess97 = 8
        acFileFormatAccess2000 = 9
        acFileFormatAccess2002 = 10
        acFileFormatAccess2007 = 12
    End Enum

    Public Class Application
        ''' <summary>The root element of the open file: &lt;database&gt;, with adp="true" for a project.</summary>
        Friend Catalog As XElement
        Friend FilePath As String
        Friend Selected As XElement
        Friend Clipboard As XElement

        Public Sub OpenCurrentDatabase(ByVal filepath As String)
            Catalog = XDocument.Load(filepath).Root
            Me.FilePath = IO.Path.GetFullPath(filepath)
            Selected = Nothing
        End Sub

        Friend ReadOnly Property IsADP As Boolean
            Get
                Return CStr(Catalog.@adp) = "true"
            End Get
        End Property

        ''' <summary>Nothing with no file open and in a project, as in Access.</summary>
        Public Function CurrentDb() As DAO.Database
            If Catalog Is Nothing OrElse IsADP Then Return Nothing
            Return New DAO.Database(Me)
        End Function

        Public ReadOnly Property CurrentProject As CurrentProject
            Get
                Return If(Catalog Is Nothing, Nothing, New CurrentProject(Me))
            End Get
        End Property

        Public ReadOnly Property CurrentData As CurrentData
            Get
                Return New CurrentData(Me)
            End Get
        End Property

        Public ReadOnly Property DoCmd As DoCmd
            Get
                Return New DoCmd(Me)
            End Get
        End Property

        Public ReadOnly Property CommandBars As Microsoft.Office.Core.CommandBars
            Get
                Return New Microsoft.Office.Core.CommandBars(Me)
            End Get
        End Property

        Public ReadOnly Property VBE As Microsoft.Vbe.Interop.VBE
            Get
                Return New Microsoft.Vbe.Interop.VBE(Objects(AcObjectType.acModule))
            End Get
        End Property

        ''' <summary>The file's &lt;option name="..." value="..."/&gt;; False where the file has none.</summary>
        Public Function GetOption(ByVal OptionName As String) As Object
            Dim opt = Catalog.Elements("option").FirstOrDefault(Function(e) e.@name = OptionName)
            Return If(opt Is Nothing, CObj(False), opt.@value)
        End Function

        ''' <summary>The catalogue's objects of one Access type, in file order.</summary>
        Friend Function Objects(ByVal type As AcObjectType) As IEnumerable(Of XElement)
            Dim xtypes() As String = {}
            Dim kind As String = ""
            Select Case type
                Case AcObjectType.acTable
                    kind = "table"
                    xtypes = {"U", "S"}
                Case AcObjectType.acQuery
                    kind = "query"
                Case AcObjectType.acForm
                    kind = "form"
                Case AcObjectType.acReport
                    kind = "report"
                Case AcObjectType.acMacro
                    kind = "macro"
                Case AcObjectType.acModule
                    kind = "module"
                Case AcObjectType.acDataAccessPage
                    kind = "page"
                Case AcObjectType.acDiagram
                    kind = "diagram"
                Case AcObjectType.acServerView
                    xtypes = {"V"}
                Case AcObjectType.acStoredProcedure
                    xtypes = {"P"}
                Case AcObjectType.acFunction
                    xtypes = {"FN", "FT"}
            End Select
            Return Catalog.Elements().Where(Function(e) e.Name.LocalName = kind OrElse (e.Name.LocalName = "server" AndAlso xtypes.Contains(e.@xtype))).ToList()
        End Function

        ''' <summary>Raises error 7874 when the catalogue holds no such object.</summary>
        Friend Function Find(ByVal type As AcObjectType, ByVal name As String) As XElement
            Dim obj = Objects(type).FirstOrDefault(Function(e) String.Equals(e.@name, name, StringComparison.OrdinalIgnoreCase))
            If obj Is Nothing Then Err.Raise(7874, "Access", "Microsoft Access can't find the object '" & name & "'.")
            Return obj
        End Function

        Friend Shared Function DateOf(ByVal obj As XElement, ByVal attribute As String) As Date
            Dim value As String = obj.Attribute(attribute)?.Value
            Return If(value Is Nothing, Date.MinValue, Date.Parse(value, CultureInfo.InvariantCulture))
        End Function
    End Class

    Public Class CurrentProject
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return app
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return app.FilePath
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return IO.Path.GetFileName(app.FilePath)
            End Get
        End Property

        Public ReadOnly Property FileFormat As AcFileFormat
            Get
                Return CType(CInt(app.Catalog.@format), AcFileFormat)
            End Get
        End Property

        ''' <summary>The server behind a project: its objects are the rows of dbo.sysObjects.</summary>
        Public ReadOnly Property Connection As ADODB.Connection
            Get
                Return New ADODB.Connection(app.Catalog.Elements("server").Select(Function(e) {e.@name, e.@xtype}).ToList())
            End Get
        End Property

        Public ReadOnly Property AllForms As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acForm)
            End Get
        End Property

        Public ReadOnly Property AllReports As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acReport)
            End Get
        End Property

        Public ReadOnly Property AllMacros As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acMacro)
            End Get
        End Property

        Public ReadOnly Property AllModules As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acModule)
            End Get
        End Property

        Public ReadOnly Property AllDataAccessPages As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acDataAccessPage)
            End Get
        End Property
    End Class

    Public Class CurrentData
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public ReadOnly Property AllTables As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acTable)
            End Get
        End Property

        ''' <summary>Queries of a database; views, stored procedures and functions of a project.</summary>
        Public ReadOnly Property AllQueries As List(Of AccessObject)
            Get
                If Not app.IsADP Then Return AccessObject.List(app, AcObjectType.acQuery)
                Return AccessObject.List(app, AcObjectType.acServerView).Concat(AccessObject.List(app, AcObjectType.acStoredProcedure)).Concat(AccessObject.List(app, AcObjectType.acFunction)).ToList()
            End Get
        End Property

        ''' <summary>Only a project has views: a database raises error 2467, as Access does.</summary>
        Public ReadOnly Property AllViews As List(Of AccessObject)
            Get
                If Not app.IsADP Then Err.Raise(2467, "Access", "The expression you entered refers to an object that is closed or doesn't exist.")
                Return AccessObject.List(app, AcObjectType.acServerView)
            End Get
        End Property

        Public ReadOnly Property AllDatabaseDiagrams As List(Of AccessObject)
            Get
                Return AccessObject.List(app, AcObjectType.acDiagram)
            End Get
        End Property
    End Class

    ''' <summary>An object as CurrentProject and CurrentData list it; its Properties are DAO's (e.g. Description).</summary>
    Public Class AccessObject
        Inherits DAO.Document

        Private Sub New(ByVal obj As XElement)
            MyBase.New(obj)
        End Sub

        Friend Shared Function List(ByVal app As Application, ByVal type As AcObjectType) As List(Of AccessObject)
            Return app.Objects(type).Select(Function(e) New AccessObject(e)).ToList()
        End Function

        Public ReadOnly Property FullName As String
            Get
                Return Name
            End Get
        End Property

        Public ReadOnly Property DateModified As Date
            Get
                Return LastUpdated
            End Get
        End Property
    End Class

    Public Class DoCmd
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        ''' <summary>Finds the object (raising when it is not there) and prints what Access would do.</summary>
        Private Function Act(ByVal verb As String, ByVal type As AcObjectType, ByVal name As String, ParamArray details() As Object) As XElement
            Dim obj = app.Find(type, name)
            ' Access would open, run or select the object here. This stub only writes the verb,
            ' the name and the details. DeleteObject and Rename are the only callers that change
            ' the catalogue.
            Console.WriteLine(String.Join(" ", {verb, name}.Concat(details.Select(Function(d) d.ToString()))))
            Return obj
        End Function

        ''' <summary>
        ''' DataMode is ignored here, whereas Access opens the table in that mode.
        ''' </summary>
        Public Sub OpenTable(ByVal TableName As String, Optional ByVal View As AcView = AcView.acViewNormal, Optional ByVal DataMode As AcOpenDataMode = AcOpenDataMode.acEdit)
            Act("OpenTable", AcObjectType.acTable, TableName, View)
        End Sub

        Public Sub OpenQuery(ByVal QueryName As String, Optional ByVal View As AcView = AcView.acViewNormal, Optional ByVal DataMode As AcOpenDataMode = AcOpenDataMode.acEdit)
            Act("OpenQuery", AcObjectType.acQuery, QueryName, View)
        End Sub

        Public Sub OpenView(ByVal ViewName As String, Optional ByVal View As AcView = AcView.acViewNormal, Optional ByVal DataMode As AcOpenDataMode = AcOpenDataMode.acEdit)
            Act("OpenView", AcObjectType.acServerView, ViewName, View)
        End Sub

        Public Sub OpenStoredProcedure(ByVal ProcedureName As String, Optional ByVal View As AcView = AcView.acViewNormal, Optional ByVal DataMode As AcOpenDataMode = AcOpenDataMode.acEdit)
            Act("OpenStoredProcedure", AcObjectType.acStoredProcedure, ProcedureName, View)
        End Sub

        Public Sub OpenFunction(ByVal FunctionName As String, Optional ByVal View As AcView = AcView.acViewNormal, Optional ByVal DataMode As AcOpenDataMode = AcOpenDataMode.acEdit)
            Act("OpenFunction", AcObjectType.acFunction, FunctionName, View)
        End Sub

        Public Sub OpenForm(ByVal FormName As String, Optional ByVal View As AcFormView = AcFormView.acNormal, Optional ByVal FilterName As Object = Nothing, Optional ByVal WhereCondition As Object = Nothing, Optional ByVal DataMode As Object = Nothing, Optional ByVal WindowMode As AcWindowMode = AcWindowMode.acWindowNormal)
            ' FilterName, WhereCondition, DataMode and WindowMode are ignored, whereas Access uses
            ' them to filter the form and to choose its editing and window mode.
            Act("OpenForm", AcObjectType.acForm, FormName, View)
        End Sub

        Public Sub OpenReport(ByVal ReportName As String, Optional ByVal View As AcView = AcView.acViewNormal, Optional ByVal FilterName As Object = Nothing, Optional ByVal WhereCondition As Object = Nothing, Optional ByVal WindowMode As AcWindowMode = AcWindowMode.acWindowNormal)
            ' FilterName, WhereCondition and WindowMode are ignored, whereas Access filters the
            ' report with them and opens it in that window mode.
            Act("OpenReport", AcObjectType.acReport, ReportName, View)
        End Sub

        Public Sub OpenModule(Optional ByVal ModuleName As String = "", Optional ByVal ProcedureName As Object = Nothing)
            ' ProcedureName is ignored, whereas Access shows the module at that procedure.
            Act("OpenModule", AcObjectType.acModule, ModuleName)
        End Sub

        Public Sub OpenDataAccessPage(ByVal DataAccessPageName As String, Optional ByVal View As AcDataAccessPageView = AcDataAccessPageView.acDataAccessPageBrowse)
            Act("OpenDataAccessPage", AcObjectType.acDataAccessPage, DataAccessPageName, View)
        End Sub

        Public Sub OpenDiagram(ByVal DiagramName As String)
            Act("OpenDiagram", AcObjectType.acDiagram, DiagramName)
        End Sub

        Public Sub RunMacro(ByVal MacroName As String)
            Act("RunMacro", AcObjectType.acMacro, MacroName)
        End Sub

        Public Sub SelectObject(ByVal ObjectType As AcObjectType, ByVal ObjectName As String, Optional ByVal InDatabaseWindow As Boolean = False)
            ' InDatabaseWindow is ignored. The found element is stored in Selected, which
            ' OpenCurrentDatabase clears.
            app.Selected = Act("SelectObject", ObjectType, ObjectName, ObjectType)
        End Sub

        Public Sub DeleteObject(ByVal ObjectType As AcObjectType, ByVal ObjectName As String)
            Act("DeleteObject", ObjectType, ObjectName, ObjectType).Remove()
        End Sub

        Public Sub Rename(ByVal NewName As String, ByVal ObjectType As AcObjectType, ByVal OldName As String)
            Act("Rename", ObjectType, OldName, ObjectType, NewName).SetAttributeValue("name", NewName)
        End Sub

        Public Sub RunCommand(ByVal Command As AcCommand)
            ' Access would carry out the command. Here it is only printed.
            Console.WriteLine("RunCommand " & Command.ToString())
        End Sub

        Public Sub SetWarnings(ByVal WarningsOn As Boolean)
            ' No state records the setting, so later calls behave the same either way. In Access
            ' it turns confirmation messages off or on.
            Console.WriteLine("SetWarnings " & WarningsOn.ToString())
        End Sub
    End Class

End Namespace
