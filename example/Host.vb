' The start: a small host that does Access's part for the add-in and no more. It opens the stand-in
' database file named on its command line, connects the add-in (Connect) as Access does, builds one button
' for each button of the add-in's ribbon XML, calls the callbacks that the XML names, asks for the labels
' again when the add-in invalidates the ribbon, and disconnects the add-in when it closes.
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Extensibility
Imports Microsoft.Office.Core
Imports Access = Microsoft.Office.Interop.Access

Public Class Host
    Inherits Form

    Public ReadOnly App As New Access.Application
    Private ReadOnly addIn As New AccDBWindow2010.Connect
    Public ReadOnly Ribbon As New RibbonUI
    Private ReadOnly bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 36}
    Private custom As Array = New Object() {}

    <STAThread>
    Public Shared Sub Main(ByVal args() As String)
        Application.Run(New Host(args(0)))
    End Sub

    Public Sub New(ByVal file As String)
        Size = New Drawing.Size(640, 160)
        Controls.Add(bar)
        Dim open As New Button With {.Text = "Open database...", .AutoSize = True}
        AddHandler open.Click, Sub() OpenDatabase()
        bar.Controls.Add(open)
        OpenDatabase(file)

        addIn.OnConnection(App, ext_ConnectMode.ext_cm_Startup, Nothing, custom)
        addIn.OnStartupComplete(custom)
        Dim ui = XDocument.Parse(addIn.GetCustomUI("Microsoft.Access.Database")).Root
        For Each element In ui.Descendants(ui.Name.Namespace + "button")
            Dim control As New RibbonControl(element.@id, element.@tag)
            Dim button As New Button With {.Name = control.Id, .Tag = element, .AutoSize = True}
            AddHandler button.Click, Sub() Callback(element.@onAction, control)
            bar.Controls.Add(button)
        Next
        AddHandler Ribbon.Invalidated, AddressOf Relabel
        Callback(ui.@onLoad, Ribbon)
        Relabel(Nothing)
    End Sub

    ''' <summary>Opens another stand-in database file, as Access's File > Open does.</summary>
    Public Sub OpenDatabase(Optional ByVal file As String = Nothing)
        If file Is Nothing Then
            Using dialog As New OpenFileDialog With {.Filter = "Stand-in database (*.xml)|*.xml"}
                If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
                file = dialog.FileName
            End Using
        End If
        App.OpenCurrentDatabase(file)
        Text = "Access (stand-in) - " & App.CurrentProject.Name
    End Sub

    ''' <summary>Asks the add-in for the label of one ribbon button, or of all when controlId is Nothing.</summary>
    Private Sub Relabel(ByVal controlId As String)
        For Each button In bar.Controls.OfType(Of Button)().Where(Function(b) TypeOf b.Tag Is XElement)
            Dim element = CType(button.Tag, XElement)
            If controlId IsNot Nothing AndAlso controlId <> element.@id Then Continue For
            button.Text = If(element.@getLabel Is Nothing, element.@label, CStr(Callback(element.@getLabel, New RibbonControl(element.@id, element.@tag))))
        Next
    End Sub

    ''' <summary>Calls an add-in method by the name the ribbon XML gives; an exception is shown, as Office does.</summary>
    Private Function Callback(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return addIn.GetType().GetMethod(name).Invoke(addIn, args)
        Catch ex As Reflection.TargetInvocationException
            MessageBox.Show(Me, ex.InnerException.Message, name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        addIn.OnBeginShutdown(custom)
        addIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, custom)
        MyBase.OnFormClosing(e)
    End Sub
End Class
