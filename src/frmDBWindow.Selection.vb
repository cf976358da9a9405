' Handles selection changes in the database window's list and supplies a column comparer for
' sorting list rows. When nothing or a stored object is selected, the handler sets the New, Open,
' Design and Delete buttons from the selection and from the current object category in
' intObjSelect. When a creation shortcut entry is selected, it closes the window and runs the
' matching built-in Office command. The selected text is kept in strSelItem and is cleared after a
' shortcut runs. The comparer sorts by the text of one column in ascending or descending order,
' and SortColumn and Order must be set before the list is sorted.
Imports System.Collections.Generic
Imports Microsoft.Office.Core
Imports Office = Microsoft.Office.Core
Imports VB = Microsoft.VisualBasic
Imports adodb

Partial Public Class frmDBWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first selected index is read, so with several rows selected the other rows are
    ''' ignored.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        Dim nSelCount As Integer
        Dim nSelIndex As Integer
        Dim bCheck As Boolean = False
        nSelCount = ListView1.SelectedIndices.Count
        ' With no selection, Design and Delete are off, New is off only for category 7, and Open
        ' is off only for category 6, the module category.
        If nSelCount <= 0 Then
            strSelItem = ""
            btnEntwurf.Enabled = False
            If intObjSelect = 7 Then
                btnNew.Enabled = False
            Else
                btnNew.Enabled = True
            End If
            If intObjSelect = 6 Then 'Module
                btnOeffnen.Enabled = False
            Else
                btnOeffnen.Enabled = True
            End If

            btnDelete.Enabled = False
            Exit Sub
        End If
        nSelIndex = ListView1.SelectedIndices.Item(0)
        If nSelIndex >= 0 Then
            strSelItem = ListView1.Items(nSelIndex).Text
            ' Shortcut entries begin with a space, so Mid starts at position 2. For example, "
            ' Create form in Design view" gives "Create " at length 7, which marks it as a
            ' shortcut and not a stored object.
            If Mid(strSelItem, 2, 8) = "Erstellt" Then bCheck = True
            If Mid(strSelItem, 2, 7) = "Create " Then bCheck = True 'Create
            If Mid(strSelItem, 2, 10) = "Bearbeitet" Then bCheck = True
            If bCheck = True Then
                btnEntwurf.Enabled = False
                If intObjSelect = 7 Then
                    btnNew.Enabled = False
                Else
                    btnNew.Enabled = True
                End If
                If intObjSelect = 6 Then 'Module
                    btnOeffnen.Enabled = False
                Else
                    btnOeffnen.Enabled = True
                End If
                btnDelete.Enabled = False
                ' The window is closed before the command runs, so the designer or wizard that
                ' opens is not covered by it.
                CloseDBWindow()

                ' Texts must match exactly, spaces and case included. A shortcut text not listed
                ' here closes the window without running any command.
                Select Case strSelItem
                    Case " Erstellt eine Tabelle in der Entwurfsansicht"
                        ' ExecuteMso runs the host application's built-in ribbon control that has
                        ' this id.
                        m_app.CommandBars.ExecuteMso("CreateTableInDesignView")
                    Case " Erstellt eine Tabelle in der Datenblattansicht"
                        m_app.CommandBars.ExecuteMso("CreateTable")
                    Case " Erstellt eine neue Abfrage in der Entwurfansicht"
                        m_app.CommandBars.ExecuteMso("CreateQueryInDesignView")
                    Case " Erstellt eine Abfrage unter Verwendung des Assistenten"
                        ' Only this wizard call catches exceptions. An exception from any other
                        ' command leaves the handler.
                        Try
                            m_app.CommandBars.ExecuteMso("CreateQueryFromWizard")
                        Catch ex As Exception

                        End Try
                    Case " Erstellt ein Formular in der Entwurfansicht"
                        m_app.CommandBars.ExecuteMso("CreateFormInDesignView")
                    Case " Erstellt ein Formular unter Verwendung des Assistenten"
                        m_app.CommandBars.ExecuteMso("AccessFormWizard")
                    Case " Erstellt einen Bericht in der Entwurfansicht"
                        m_app.CommandBars.ExecuteMso("CreateReportInDesignView")
                    Case " Erstellt einen Bericht unter Verwendung des Assistenten"
                        m_app.CommandBars.ExecuteMso("CreateReportFromWizard")
                    Case " Erstellt eine Funktion unter Verwendung des Designers"
                        m_app.CommandBars.ExecuteMso("CreateQueryFromWizard")
                    Case " Erstellt eine Sicht unter Verwendung des Designers"
                        m_app.CommandBars.ExecuteMso("CreateQueryFromWizard")
                    Case " Erstellt eine gespeicherte Prozedur unter Verwendung des Designers"
                        m_app.CommandBars.ExecuteMso("CreateStoredProcedure")
                    Case " Erstellt ein Diagramm unter Verwendung des Designers"
                        m_app.CommandBars.ExecuteMso("CreateDiagram")
                        'englisch + Datenbank+ MSDatenB+ MSDatenbase
                    Case " Create form in Design view"
                        m_app.CommandBars.ExecuteMso("CreateFormInDesignView")
                    Case " Create form by using wizard"
                        m_app.CommandBars.ExecuteMso("AccessFormWizard")
                    Case " Create report in Design view"
                        m_app.CommandBars.ExecuteMso("CreateReportInDesignView")
                    Case " Create report by using wizard"
                        m_app.CommandBars.ExecuteMso("CreateReportFromWizard")
                    Case " Create query in Design view"
                        m_app.CommandBars.ExecuteMso("CreateQueryInDesignView")
                    Case " Create query by using wizard"
                        m_app.CommandBars.ExecuteMso("CreateQueryFromWizard")
                    Case " Create function in designer"
                        m_app.CommandBars.ExecuteMso("CreateQueryFromWizard")

                    Case " Create view in designer"
                        m_app.CommandBars.ExecuteMso("CreateQueryFromWizard")
                    Case " Create stored procedure in designer"
                        m_app.CommandBars.ExecuteMso("CreateStoredProcedure")
                    Case " Create database diagram in designer"
                        m_app.CommandBars.ExecuteMso("CreateDiagram")
                    Case " Create table in Design view"
                        m_app.CommandBars.ExecuteMso("CreateTableInDesignView")
                    Case " Create table by entering data"
                        m_app.CommandBars.ExecuteMso("CreateTable")
                End Select
                ' Cleared so that the shortcut text is not later taken as the name of a selected
                ' object.
                strSelItem = ""
            Else
                ' For a stored object, Design and Delete are on, and the category checks below
                ' give the final state of New and Open.
                btnOeffnen.Enabled = True
                btnEntwurf.Enabled = True
                If intObjSelect = 7 Then
                    btnNew.Enabled = False
                Else
                    btnNew.Enabled = True
                End If
                If intObjSelect = 6 Then 'Module
                    btnOeffnen.Enabled = False
                Else
                    btnOeffnen.Enabled = True
                End If

                btnDelete.Enabled = True
            End If
        Else
            strSelItem = ""
        End If

    End Sub

End Class

''' <summary>
''' Implements IComparer so that a ListView can order its items through this object.
''' </summary>
Public Class ListViewColumnSorter
    Implements System.Collections.IComparer
    ''' <summary>
    ''' With the default order of SortOrder.None, every comparison returns 0 until Order is set.
    ''' </summary>
    Private ColumnToSort As Integer = 0
    Private OrderOfSort As SortOrder = SortOrder.None
    ''' <summary>
    ''' CaseInsensitiveComparer created without arguments compares under the current thread culture.
    ''' </summary>
    Private ObjectCompare As System.Collections.CaseInsensitiveComparer

    Public Sub New()
        ObjectCompare = New System.Collections.CaseInsensitiveComparer()
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
    Implements System.Collections.IComparer.Compare

        ' Both arguments must be ListViewItem, and SortColumn must be below each item's subitem
        ' count, or the cast or the SubItems lookup throws.
        Dim ObjX As ListViewItem = CType(x, ListViewItem)
        Dim ObjY As ListViewItem = CType(y, ListViewItem)
        ' Column 0 compares the item's own text, because SubItems(0) is the item itself.
        Dim iResult = ObjectCompare.Compare(ObjX.SubItems(ColumnToSort).Text, ObjY.SubItems(ColumnToSort).Text)

        ' Example: "alpha" against "Beta" gives a negative result, so Ascending puts "alpha"
        ' first, and Descending negates it to put "Beta" first.
        Return If(OrderOfSort = SortOrder.Ascending, iResult, _
           If(OrderOfSort = SortOrder.Descending, 0 - iResult, 0))
    End Function

    ''' <summary>
    ''' Setting this does not re-sort the list; the list must be sorted again for the new column to
    ''' apply.
    ''' </summary>
    Public Property SortColumn() As Integer
        Set(ByVal Value As Integer)
            ColumnToSort = Value
        End Set
        Get
            Return ColumnToSort
        End Get
    End Property

    ''' <summary>
    ''' Like SortColumn, a new order takes effect only on the next sort.
    ''' </summary>
    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            OrderOfSort = Value
        End Set
        Get
            Return OrderOfSort
        End Get
    End Property
End Class
