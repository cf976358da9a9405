' Stand-in for Office's ribbon interfaces and CommandBars (Microsoft.Office.Core). RibbonUI and
' RibbonControl are the host's side of the ribbon: Invalidate and InvalidateControl raise Invalidated,
' so the host asks the add-in for its labels again. CommandBars.ExecuteMso prints the command that Office
' would run; Cut, Copy and Paste act on the stand-in Access catalogue.
Imports Microsoft.Office.Interop.Access

Namespace Microsoft.Office.Core

    Public Interface IRibbonUI
        Sub Invalidate()
        Sub InvalidateControl(ByVal ControlID As String)
    End Interface

    Public Interface IRibbonControl
        ReadOnly Property Id As String
        ReadOnly Property Tag As String
    End Interface

    Public Interface IRibbonExtensibility
        Function GetCustomUI(ByVal RibbonID As String) As String
    End Interface

    Public Class RibbonUI
        Implements IRibbonUI

        ''' <summary>ControlID is Nothing when the whole ribbon was invalidated.</summary>
        Public Event Invalidated(ByVal ControlID As String)

        Public Sub Invalidate() Implements IRibbonUI.Invalidate
            RaiseEvent Invalidated(Nothing)
        End Sub

        Public Sub InvalidateControl(ByVal ControlID As String) Implements IRibbonUI.InvalidateControl
            RaiseEvent Invalidated(ControlID)
        End Sub
    End Class

    Public Class RibbonControl
        Implements IRibbonControl

        Public Sub New(ByVal id As String, ByVal tag As String)
            Me.Id = id
            Me.Tag = tag
        End Sub

        Public ReadOnly Property Id As String Implements IRibbonControl.Id
        Public ReadOnly Property Tag As String Implements IRibbonControl.Tag
    End Class

    Public Class CommandBars
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Sub ExecuteMso(ByVal idMso As String)
            Select Case idMso
                Case "Copy"
                    app.Clipboard = app.Selected
                Case "Cut"
                    app.Clipboard = app.Selected
                    app.Selected?.Remove()
                Case "Paste"
                    If app.Clipboard IsNot Nothing Then
                        Dim copy As New XElement(app.Clipboard)
                        If app.Clipboard.Parent IsNot Nothing Then copy.SetAttributeValue("name", "Copy Of " & app.Clipboard.@name)
                        app.Catalog.Add(copy)
                    End If
            End Select
            Console.WriteLine("ExecuteMso " & idMso)
        End Sub
    End Class

End Namespace
