' Stand-in for DAO, as Access's CurrentDb hands it out. It reads the stand-in Access catalogue: TableDefs,
' QueryDefs, the Containers of forms, reports, macros ("Scripts"), modules and pages, and the database's
' properties. A missing property raises error 3270 and a missing item error 3265, as DAO does.
Imports Microsoft.Office.Interop.Access

Namespace DAO

    ''' <summary>A QueryDef's Type for the kinds of action query the add-in labels; a select query is 0.</summary>
    Public Enum QueryDefTypeEnum
        dbQCrosstab = 16
        dbQDelete = 32
        dbQUpdate = 48
        dbQAppend = 64
        dbQMakeTable = 80
        dbQSetOperation = 128
    End Enum

    Public Class Database
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return app.FilePath
            End Get
        End Property

        ''' <summary>The file's &lt;property name="..." value="..."/&gt; elements, e.g. AccessVersion.</summary>
        Public ReadOnly Property Properties As Properties
            Get
                ' Only the catalogue's property elements appear here. Real DAO's
                ' Database.Properties also lists built-in properties such as Name and Version,
                ' which this stub does not supply.
                Return New Properties(app.Catalog.Elements("property").Select(Function(e) New [Property](e.@name, e.@value)))
            End Get
        End Property

        Public ReadOnly Property TableDefs As DocumentList(Of TableDef)
            Get
                Return New DocumentList(Of TableDef)(app.Objects(AcObjectType.acTable).Select(Function(e) New TableDef(e)))
            End Get
        End Property

        Public ReadOnly Property QueryDefs As DocumentList(Of QueryDef)
            Get
                Return New DocumentList(Of QueryDef)(app.Objects(AcObjectType.acQuery).Select(Function(e) New QueryDef(e)))
            End Get
        End Property

        Public ReadOnly Property Containers(ByVal Name As String) As Container
            Get
                ' Only these five names are known here. Real DAO also has containers such as
                ' Tables, Databases and Relationships, and this stub reports each of them as not
                ' found (error 3265).
                Dim types As New Dictionary(Of String, AcObjectType) From {{"Forms", AcObjectType.acForm}, {"Reports", AcObjectType.acReport},
                    {"Scripts", AcObjectType.acMacro}, {"Modules", AcObjectType.acModule}, {"DataAccessPages", AcObjectType.acDataAccessPage}}
                If Not types.ContainsKey(Name) Then Err.Raise(3265, "DAO", "Item not found in this collection.")
                Return New Container(app.Objects(types(Name)).Select(Function(e) New Document(e)))
            End Get
        End Property
    End Class

    Public Class Container
        Friend Sub New(ByVal docs As IEnumerable(Of Document))
            Me.Documents = New DocumentList(Of Document)(docs)
        End Sub

        Public ReadOnly Property Documents As DocumentList(Of Document)
    End Class

    ''' <summary>A DAO collection: by index or by name.</summary>
    Public Class DocumentList(Of T As Document)
        Private ReadOnly items As List(Of T)

        Friend Sub New(ByVal items As IEnumerable(Of T))
            Me.items = items.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As T
            Get
                Dim found As T = Nothing
                If TypeOf Index Is String Then
                    found = items.FirstOrDefault(Function(d) String.Equals(d.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                ElseIf CInt(Index) >= 0 AndAlso CInt(Index) < items.Count Then
                    found = items(CInt(Index))
                End If
                If found Is Nothing Then Err.Raise(3265, "DAO", "Item not found in this collection.")
                Return found
            End Get
        End Property
    End Class

    ''' <summary>A saved object: its attributes in the file are its properties (Description, Connect, Type...).</summary>
    Public Class Document
        Protected ReadOnly obj As XElement

        Friend Sub New(ByVal obj As XElement)
            Me.obj = obj
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return obj.@name
            End Get
        End Property

        Public ReadOnly Property DateCreated As Date
            Get
                Return Application.DateOf(obj, "created")
            End Get
        End Property

        Public ReadOnly Property LastUpdated As Date
            Get
                Return Application.DateOf(obj, "updated")
            End Get
        End Property

        Public ReadOnly Property Properties As Properties
            Get
                Return New Properties(obj, Defaults())
            End Get
        End Property

        ''' <summary>Properties every document of this kind has, for those the file leaves out.</summary>
        Protected Overridable Function Defaults() As [Property]()
            Return {}
        End Function
    End Class

    Public Class TableDef
        Inherits Document

        Friend Sub New(ByVal obj As XElement)
            MyBase.New(obj)
        End Sub

        ''' <summary>A local table has an empty Connect string.</summary>
        Protected Overrides Function Defaults() As [Property]()
            Return {New [Property]("connect", "")}
        End Function

        Public ReadOnly Property Attributes As Integer
            Get
                Return If(obj.@attributes Is Nothing, 0, CInt(obj.@attributes))
            End Get
        End Property
    End Class

    Public Class QueryDef
        Inherits Document

        Friend Sub New(ByVal obj As XElement)
            MyBase.New(obj)
        End Sub

        ''' <summary>A select query has Type 0.</summary>
        Protected Overrides Function Defaults() As [Property]()
            Return {New [Property]("type", "0")}
        End Function
    End Class

    Public Class Properties
        Implements IEnumerable(Of [Property])

        Private ReadOnly items As List(Of [Property])

        Friend Sub New(ByVal items As IEnumerable(Of [Property]))
            Me.items = items.ToList()
        End Sub

        ''' <summary>The element's attributes, then each default whose name the element lacks.</summary>
        Friend Sub New(ByVal obj As XElement, ByVal defaults As [Property]())
            Me.New(obj.Attributes().Select(Function(a) New [Property](a.Name.LocalName, a.Value)).Concat(defaults.Where(Function(d) obj.Attribute(d.Name) Is Nothing)))
        End Sub

        Default Public ReadOnly Property Item(ByVal Name As String) As [Property]
            Get
                Dim found = items.FirstOrDefault(Function(p) String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Err.Raise(3270, "DAO", "Property not found.")
                Return found
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of [Property]) Implements IEnumerable(Of [Property]).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class [Property]
        Friend Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
    End Class

End Namespace
