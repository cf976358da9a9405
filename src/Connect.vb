' Implements an Access COM add-in that puts a button on the ribbon and uses it to open or refocus
' a database-window form. OnConnection runs first: it stores the host application in the module
' field m_app and reads the language setting from the registry. GetCustomUI supplies the ribbon
' XML. Ribbon_OnLoad then starts a FileValidator on m_app and keeps the ribbon in gobjRibbon.
' Button_OnClick opens a frmDBWindow, or brings the open one to the front, and keeps it in frmSave
' so that OnBeginShutdown can close it.
Imports Office = Microsoft.Office

<Runtime.InteropServices.ProgId("AccDBWindow2010.Connect")> _
<Runtime.InteropServices.Guid("062BE80C-A82F-4DB2-A996-F0B5A070EC44")> _
Public Class Connect
    Implements Extensibility.IDTExtensibility2
    Implements Office.Core.IRibbonExtensibility

    ''' <summary>
    ''' Win32 values for the window-style index and the child and visible style bits, meant for use
    ''' with SetWindowLong and SetParent below.
    ''' </summary>
    Friend Const GWL_STYLE As Long = -16
    Friend Const WS_CHILD As Long = &H40000000
    Friend Const WS_VISIBLE As Long = &H10000000

#Region "Delay Validator"
    'Delay loader object
    Private m_ribbonValidator As FileValidator
#End Region

#Region "Get Running Instance"

    'This function gets a window handle of another running instance
    Private Declare Auto Function FindWindow Lib "user32" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Private Declare Auto Function IsIconic Lib "user32" ( _
        ByVal hWnd As IntPtr) As IntPtr
    Private Declare Auto Function SetForegroundWindow Lib "user32" ( _
        ByVal hwnd As IntPtr) As Long
    Private Declare Auto Function ShowWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As IntPtr

    <Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetParent")> _
    Friend Shared Function SetParent(ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetWindowLong")> _
    Friend Shared Function SetWindowLong(ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewinteger As Integer) As Integer
    End Function

    ''' <summary>
    ''' Win32 show command that restores a minimized window to its former size and position.
    ''' </summary>
    Private SW_RESTORE As Integer = 9

    ''' <summary>
    ''' Returns False for a zero handle, or if a Win32 call throws. Otherwise it restores the window
    ''' if minimized (IsIconic returns nonzero), raises it to the foreground and returns True.
    ''' </summary>
    Private Function ShowPreviousInstance(ByVal handle As IntPtr) As Boolean
        If Not (handle.ToInt32 = IntPtr.Zero.ToInt32) Then
            Try
                If (IsIconic(handle).ToInt32 <> 0) Then
                    ShowWindow(handle, SW_RESTORE)
                End If
                SetForegroundWindow(handle)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

#End Region

    '#############################################################
    '#######    Ribbon Funktionen
    '#############################################################

    Public Function cbGetLabel(ByVal control As Office.Core.IRibbonControl) As String
        ' Ribbon label callback: the control's Tag picks the text, and bolLanguage picks German
        ' over English. Any other tag gets "DBC".
        Select Case control.Tag
            Case "DBWindows"
                If bolLanguage Then
                    Return "Datenbank Fenster"
                Else
                    Return "Database window"
                End If

            Case Else
                Return "DBC"
        End Select
    End Function

    'Under Button control (Button_OnClick)
    Public Sub Button_OnClick(ByVal btn As Office.Core.IRibbonControl)

        Select Case btn.Tag
            Case "DBWindows"
                ' An empty caption means no form has been opened yet, so the language tables are
                ' loaded before the first form is created. Later clicks skip ReadLanguage and
                ' reuse the loaded arrays.
                If strFrmCaption = "" Then
                    'Read Language
                    ReadLanguage()

                    Dim frm As frmDBWindow
                    frm = New frmDBWindow
                    frm.Show()
                    frmSave = frm
                Else
                    ' Finds an open form by its window caption. If found, that window is restored
                    ' and focused instead of opening a second one.
                    Dim win = FindWindow(Nothing, strFrmCaption)
                    If win.ToInt32 <> 0 Then
                        ShowPreviousInstance(win)
                    Else
                        'form open
                        Dim frm As frmDBWindow
                        ' The caption is known but no window carries it, so the earlier form was
                        ' closed and a new one replaces it in frmSave.
                        frm = New frmDBWindow
                        frm.Show()
                        frmSave = frm

                    End If
                End If


            Case Else

        End Select

    End Sub

#Region "IdtExtensibility2 Members"

    Public Function GetCustomUI(ByVal RibbonID As String) As String Implements Office.Core.IRibbonExtensibility.GetCustomUI
        Dim strResource As String

        Try
            'Get the current assembly and extract the UI resource
            Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
            ' The resource name must match the embedded RibbonX.xml, including the root namespace
            ' prefix, or the Catch below is taken.
            Using stream As System.IO.Stream = asm.GetManifestResourceStream("AccDBWindow2010.RibbonX.xml")
                Using reader As New System.IO.StreamReader(stream)
                    'read the ribbon xml
                    strResource = reader.ReadToEnd
                End Using
            End Using

        Catch ex As Exception
            'Return default ribbon (merged effect)
            strResource = "<customUI xmlns='http://schemas.microsoft.com/office/2006/01/customui'><ribbon startFromScratch='false'/></customUI>"
        End Try

        ' On failure the fallback XML keeps startFromScratch false, so Access shows its built-in
        ' ribbon with nothing added.
        Return strResource
    End Function

    Public Sub Ribbon_OnLoad(ByVal ribbon As Office.Core.IRibbonUI)
        'Discard any validators that may actually be already initialized
        If Not (m_ribbonValidator Is Nothing) Then
            ' FileValidator keeps its state in shared fields, and BeginDelayInvalidate throws
            ' while the shared application is still set. Dispose clears it, so this must run
            ' before a second validator starts.
            m_ribbonValidator.Dispose()
        End If
        m_ribbonValidator = New FileValidator()
        ' Relies on OnConnection having already set m_app. Otherwise the validator stays
        ' uninitialized and starts no timer.
        m_ribbonValidator.BeginDelayInvalidate(m_app, ribbon)

        gobjRibbon = ribbon
    End Sub

    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        m_app = application
        'Read Settings
        Dim strLanguage As String
        ' An empty or missing registry value means English (False). A stored value is converted
        ' with CBool, so True selects German labels.
        strLanguage = GetSetting(strAppName, "Options", "Language", "")
        If strLanguage = "" Then
            bolLanguage = False
        Else
            bolLanguage = CBool(strLanguage)
        End If


    End Sub

    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        If Not (m_ribbonValidator Is Nothing) Then
            m_ribbonValidator.Dispose()
        End If
    End Sub

    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown
        Try
            ' frmSave may be Nothing or already closed, so any exception is ignored to let
            ' shutdown continue.
            frmSave.Close()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate
    End Sub

    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
    End Sub

#End Region

End Class
