' Test helper: every step that touches a window runs on one thread, as in the host program, and the
' host (example/Host.vb) is started once, with the add-in connected, as Access starts it.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading
Imports System.Xml.Linq
Imports AccDBWindow2010

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    Friend ReadOnly Samples As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "example")
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private started As AccessHost.Host

    Sub New()
        Dim thread As New Thread(Sub()
                                     For Each steps In work.GetConsumingEnumerable()
                                         steps()
                                     Next
                                 End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
    End Sub

    ''' <summary>Runs a test's steps on the window thread, with the settings cleared, and rethrows what they threw.</summary>
    Friend Sub Run(ByVal steps As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         Try
                             DeleteSetting(strAppName)
                         Catch ex As ArgumentException
                         End Try
                         Console()
                         steps()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' The host with the sample file open, the add-in connected and the file watcher settled on it; a new
    ''' host once the last one has closed.
    ''' </summary>
    Friend Function Host(Optional ByVal sample As String = "Sample.xml") As AccessHost.Host
        Dim file = Path.GetFullPath(Path.Combine(Samples, sample))
        Dim invalidated = False
        Dim watch As Microsoft.Office.Core.RibbonUI.InvalidatedEventHandler = Sub(id) invalidated = invalidated OrElse id Is Nothing
        Dim switched = started Is Nothing OrElse started.IsDisposed OrElse started.App.CurrentProject.FullName <> file
        If started Is Nothing OrElse started.IsDisposed Then
            Dim shown = Ui.Shown(Sub() started = New AccessHost.Host(file))
            Assert.True(shown Is Nothing, "The host showed an error in " & shown)
            started.Show()
        Else
            ' Opened again even when it is the same file, so that each test starts from the file as it is.
            started.OpenDatabase(file)
        End If
        AddHandler started.Ribbon.Invalidated, watch
        If switched Then Pump(Function() invalidated, 2000)
        RemoveHandler started.Ribbon.Invalidated, watch
        Return started
    End Function

    ''' <summary>Lets the window thread run until the condition holds or the time is up.</summary>
    Friend Function Pump(ByVal condition As Func(Of Boolean), ByVal milliseconds As Integer) As Boolean
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' Opens the database window through the host's ribbon button, as in a new Access session (no window
    ''' caption yet); an error that the host shows in a message box fails the test instead.
    ''' </summary>
    Friend Function OpenWindow(Optional ByVal sample As String = "Sample.xml") As frmDBWindow
        Dim button = CType(Host(sample).Controls.Find("DBWindows", True).Single(), Button)
        strFrmCaption = ""
        Dim previous = frmSave
        Dim shown = Ui.Shown(Sub() button.PerformClick())
        Application.DoEvents()
        Assert.True(shown Is Nothing, "The button showed an error in " & shown)
        Assert.NotSame(previous, frmSave)
        Return CType(frmSave, frmDBWindow)
    End Function

    ''' <summary>Runs the steps and closes any modal box they show, which would wait for a click; returns its title, or Nothing.</summary>
    Friend Function Shown(ByVal steps As Action) As String
        Dim title As String = Nothing
        Dim guard As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler guard.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
                                       title = box.Text
                                       box.Close()
                                   Next
                               End Sub
        guard.Start()
        steps()
        guard.Dispose()
        Return title
    End Function

    ''' <summary>What the stand-in Access prints from here on.</summary>
    Friend Function Console() As StringWriter
        Dim log As New StringWriter
        System.Console.SetOut(log)
        Return log
    End Function

    ''' <summary>Answers the next modal dialog (a message box, an input box, Options) once it shows.</summary>
    Friend Sub Answer(ByVal reply As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   reply(dialog)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>A copy of a sample file, changed by the test, in a file of its own.</summary>
    Friend Function Copy(ByVal sample As String, ByVal change As Action(Of XElement)) As String
        Dim doc = XDocument.Load(Path.Combine(Samples, sample))
        change(doc.Root)
        Dim file = Path.Combine(Path.GetTempPath(), "Changed" & Guid.NewGuid().ToString("N") & ".xml")
        doc.Save(file)
        Return file
    End Function

    ''' <summary>Each row of the list as "name | type | #icon".</summary>
    Friend Function Rows(ByVal frm As frmDBWindow) As String()
        Return frm.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " | " & i.SubItems(4).Text & " | #" & i.ImageIndex).ToArray()
    End Function

    Friend Function Names(ByVal frm As frmDBWindow) As String()
        Return frm.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Selects the row of that name, as a click on it does.</summary>
    Friend Sub Choose(ByVal frm As frmDBWindow, ByVal name As String)
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name).Selected = True
    End Sub
End Module
