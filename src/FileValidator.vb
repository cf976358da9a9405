Option Explicit On

Imports Microsoft.Office.Interop
Imports Office = Microsoft.Office

'This ribbon file validator watches the current Access file and
'invalidates the ribbon when another file is opened
Public Class FileValidator
    ''' <summary>
    ''' All fields are Shared, so every instance works on the same application, ribbon and timer.
    ''' </summary>
    Private Shared m_app As Access.Application
    'saved ribbon object
    Private Shared m_ribbon As Office.Core.IRibbonUI
    'hold a reference to the timer
    Private Shared m_tmr As System.Windows.Forms.Timer
    Private Shared m_strFile As String = ""

    'keep connection to the application & ribbon objects
    'begin the delay load process -
    Public Sub BeginDelayInvalidate(ByRef app As Access.Application, _
                                        ByVal ribbon As Office.Core.IRibbonUI)
        ' Dispose clears m_app, so a call while another validator still runs throws.
        If Not fInitialized() Then
            m_app = app
            m_ribbon = ribbon
            'create a timer
            m_tmr = New System.Windows.Forms.Timer()
            'subscribe to the tick event
            AddHandler m_tmr.Tick, AddressOf EnsureUI
            'set an interval for 1.5 seconds
            'large enough value to allow expansion of collapsed ribbon
            m_tmr.Interval = 1500
            'start ticking
            m_tmr.Start()
        Else
            'there is already a delayLoader running
            Throw New System.Exception("Delay load in progress")
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer and clears the application, so that a new validator can begin.
    ''' </summary>
    Public Sub Dispose()
        'stop the timer
        m_tmr.Stop()
        m_app = Nothing
    End Sub

    ''' <summary>
    ''' Runs every 1.5 s. When the project path differs from the stored one, it invalidates the
    ''' ribbon so labels are fetched again and closes the window of the previous file. The stored
    ''' path starts as "", so the first tick with a project open always does this.
    ''' </summary>
    Private Sub EnsureUI(ByVal obj As Object, ByVal ea As EventArgs)
        If Not (m_ribbon Is Nothing) Then
            If fInitialized() Then
                If Not (m_app.CurrentProject Is Nothing) Then
                    If Not (m_strFile = m_app.CurrentProject.FullName) Then
                        Try

                            m_ribbon.Invalidate()
                        Catch ex As Exception
                        End Try
                        m_strFile = m_app.CurrentProject.FullName
                        Try
                            frmSave.Close()
                        Catch ex As Exception

                        End Try

                    End If

                    Try
                        GC.Collect()
                    Catch ex As Exception
                    End Try
                End If
            Else
                'we are incorrectly attempting to clear this ribbon
                Throw New Exception("Delay loader has not been initialized")
            End If

        End If
    End Sub

    Public ReadOnly Property fInitialized() As Boolean
        Get
            Return Not (m_app Is Nothing)
        End Get
    End Property
End Class
