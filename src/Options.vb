''' <summary>
''' A modal options dialog that loads the add-in's settings from the per-user settings store
''' (GetSetting/SaveSetting under strAppName, section "Options") into checkboxes and radio buttons,
''' and writes them back on OK. OK writes each value twice: to the store and to the shared
''' module-level variables (bolShowClassModules, bolLanguage and others) that the rest of the
''' program reads. Choosing op3 or op4 sets bolLanguage and relabels the form at once through
''' SetCaptions. SetCaptions takes its German and English texts from the ArrLangOptionen table and
''' finds each control by name through reflection in GetControlByName.
''' </summary>
Public Class Options

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each CheckState is stored as its number (Unchecked 0, Checked 1). Options_Load reads it
        ' back with CBool, so a stored "1" becomes True and "0" becomes False.
        SaveSetting(strAppName, "Options", "ShowClassModules", chkClassModules.CheckState)
        SaveSetting(strAppName, "Options", "ShowLastGroups", chkLastGroup.CheckState)
        SaveSetting(strAppName, "Options", "SaveLastView", chkSaveLastView.CheckState)
        SaveSetting(strAppName, "Options", "ShowAccessItems", chkAccessItems.CheckState)
        SaveSetting(strAppName, "Options", "ShowAlways", chkDBModal.CheckState)

        ' Assigning a CheckState to a Boolean turns any nonzero state into True. Checked (1) gives
        ' True, and Unchecked (0) gives False.
        bolShowClassModules = chkClassModules.CheckState
        bolShowLastGroup = chkLastGroup.CheckState
        bolSaveLastView = chkSaveLastView.CheckState
        bolShowAccessItems = chkAccessItems.CheckState
        bolShowAlways = chkDBModal.CheckState

        ' When remembering the last view is switched off, the stored view goes back to 1. That way
        ' the next start does not restore an old view.
        If Not chkSaveLastView.CheckState = CheckState.Checked Then
            SaveSetting(strAppName, "Options", "LastView", 1)
            bolView = True
        End If

        If Not chkLastGroup.CheckState = CheckState.Checked Then
            SaveSetting(strAppName, "Options", "LastGroup", 1)
            intLastGroup = 1
        End If

        If op1.Checked Then
            SaveSetting(strAppName, "Options", "ShowAlwaysView", 1)
            bolShowAlwaysView = True
        Else
            SaveSetting(strAppName, "Options", "ShowAlwaysView", 0)
            bolShowAlwaysView = False
        End If

        If op3.Checked Then
            SaveSetting(strAppName, "Options", "Language", 1)
            bolLanguage = True
        Else
            SaveSetting(strAppName, "Options", "Language", 0)
            bolLanguage = False
        End If

        ' The restart notice uses the language just chosen. Picking op3 therefore shows the German
        ' text even if the form opened in English.
        If bolLanguage Then
            MsgBox("Sie müssen zum Sprachwechsel das Datenbankfenster schließen und neu öffnen", vbExclamation, "DBC")
        Else
            MsgBox("Close and restart the DBC window", vbExclamation, "DBC")
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strAccess As String
        Dim bolAccess As Boolean
        ' Each key falls back to a default when it is missing. The default is False here, but True
        ' for ShowLastGroups and SaveLastView. Any non-numeric or non-Boolean text stored under a
        ' key would make CBool throw.
        strAccess = GetSetting(strAppName, "Options", "ShowAlways", "")
        If strAccess = "" Then
            bolAccess = False
        Else
            bolAccess = CBool(strAccess)
        End If
        chkDBModal.Checked = bolAccess

        strAccess = GetSetting(strAppName, "Options", "ShowAlwaysView", "")
        If strAccess = "" Then
            bolAccess = False
        Else
            bolAccess = CBool(strAccess)
        End If
        ' Setting Checked on a radio button clears the others in its group. This keeps op1 and op2
        ' exclusive.
        If bolAccess Then
            op1.Checked = True
        Else
            op2.Checked = True
        End If

        ' This mirrors chkDBModal_CheckedChanged for the first display. Setting Checked above may
        ' already have raised that event.
        If chkDBModal.CheckState = CheckState.Checked Then
            frmDBOpen.Visible = True
        Else
            frmDBOpen.Visible = False
        End If

        strAccess = GetSetting(strAppName, "Options", "ShowClassModules", "")
        If strAccess = "" Then
            bolAccess = False
        Else
            bolAccess = CBool(strAccess)
        End If
        chkClassModules.Checked = bolAccess

        strAccess = GetSetting(strAppName, "Options", "ShowLastGroups", "")
        If strAccess = "" Then
            bolAccess = True
        Else
            bolAccess = CBool(strAccess)
        End If
        chkLastGroup.Checked = bolAccess

        strAccess = GetSetting(strAppName, "Options", "SaveLastView", "")
        If strAccess = "" Then
            bolAccess = True
        Else
            bolAccess = CBool(strAccess)
        End If
        chkSaveLastView.Checked = bolAccess

        strAccess = GetSetting(strAppName, "Options", "ShowAccessItems", "")
        If strAccess = "" Then
            bolAccess = False
        Else
            bolAccess = CBool(strAccess)
        End If
        chkAccessItems.Checked = bolAccess

        strAccess = GetSetting(strAppName, "Options", "Language", "")
        If strAccess = "" Then
            bolAccess = False
        Else
            bolAccess = CBool(strAccess)
        End If

        ' Setting op3 or op4 here raises its CheckedChanged handler. That sets bolLanguage and
        ' runs SetCaptions, so the form is translated while it loads.
        If bolAccess Then
            op3.Checked = True
        Else
            op4.Checked = True
        End If


        ' A borderless white label 50 pixels high, as wide as the form, across the top.
        ' Controls.Add puts it last in the z-order, behind the controls already on the form, so it
        ' acts as a background band.
        Dim lb As Label = New Label
        lb.Location = New Point(0, 0)
        lb.Size = New Drawing.Size(Me.Width, 50)
        lb.BorderStyle = Windows.Forms.BorderStyle.None
        lb.BackColor = Color.White
        lb.Text = ""
        Me.Controls.Add(lb)


        If bolLanguage Then
            LinkLabel4.Text = "http://www.addinsite.example"
            lblVersion.Text = "Version 1.4 für Access 2010"
        Else
            LinkLabel4.Text = "http://en.addinsite.example"
            lblVersion.Text = "Version 1.4 for Access 2010"
        End If
    End Sub

    ''' <summary>
    ''' Opens the label's own text through the shell, so the OS default handler for that address is
    ''' used. The dialog closes whether or not the launch worked.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim p As New System.Diagnostics.Process()
        Try
            With p.StartInfo
                .FileName = LinkLabel2.Text
                .UseShellExecute = True
                .Verb = "open"
            End With
            p.Start()
        Catch ex As Exception
            'Suppress all errors if the hyperlink doesn't work.
        End Try
        Me.Close()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim p As New System.Diagnostics.Process()
        Try
            With p.StartInfo
                .FileName = LinkLabel4.Text
                .UseShellExecute = True
                .Verb = "open"
            End With
            p.Start()
        Catch ex As Exception
            'Suppress all errors if the hyperlink doesn't work.
        End Try
        Me.Close()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim p As New System.Diagnostics.Process()
        Try
            With p.StartInfo
                .FileName = LinkLabel3.Text
                .UseShellExecute = True
                .Verb = "open"
            End With
            p.Start()

        Catch ex As Exception
            'Suppress all errors if the hyperlink doesn't work.
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps frmDBOpen visible only while chkDBModal is checked.
    ''' </summary>
    Private Sub chkDBModal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDBModal.CheckedChanged
        If chkDBModal.CheckState = CheckState.Checked Then
            frmDBOpen.Visible = True
        Else
            frmDBOpen.Visible = False
        End If
    End Sub

    Private Sub SetCaptions()
        ' With On Error Resume Next, any entry whose control is not found makes the Text
        ' assignment fail, and execution just carries on with the next entry.
        On Error Resume Next
        Dim ctr As Control
        Dim i As Integer = 0
        For i = ArrLangOptionen.GetLowerBound(0) To ArrLangOptionen.GetUpperBound(0)
            ' The "Caption" entry sets the form's own title rather than a control's text.
            If ArrLangOptionen(i).strObject = "Caption" Then
                If bolLanguage Then
                    Me.Text = ArrLangOptionen(i).strDE
                Else
                    Me.Text = ArrLangOptionen(i).strEN
                End If
            End If
            ctr = GetControlByName(ArrLangOptionen(i).strObject)
            If bolLanguage Then
                ctr.Text = ArrLangOptionen(i).strDE
            Else
                ctr.Text = ArrLangOptionen(i).strEN
            End If
        Next
        ' The link and version texts are set here after the table loop. This means table entries
        ' cannot change them.
        If bolLanguage = False Then
            LinkLabel4.Text = "http://en.addinsite.example"
            lblVersion.Text = "Version 1.4 for Access 2010"
        Else
            LinkLabel4.Text = "http://www.addinsite.example"
            lblVersion.Text = "Version 1.4 für Access 2010"
        End If
    End Sub

    Private Sub op3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles op3.CheckedChanged
        ' This runs on both check and uncheck. When op4 is chosen, op3's uncheck sets True first,
        ' then op4's handler sets False, so the last event decides.
        bolLanguage = True
        SetCaptions()
    End Sub

    Private Sub op4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles op4.CheckedChanged
        bolLanguage = False
        SetCaptions()
    End Sub

    ''' <summary>
    ''' Finds a control from its name in the language table by reading the form's instance field "_"
    ''' &amp; Name. Case is ignored, and public and private fields both match. For example,
    ''' "chkDBModal" looks up the field "_chkDBModal". The function returns Nothing when no such
    ''' field exists. If the field holds something that is not a Control, CType throws.
    ''' </summary>
    Public Function GetControlByName(ByVal Name As String) As Control
        Dim fld As Reflection.FieldInfo

        fld = Me.GetType.GetField("_" & Name, _
              Reflection.BindingFlags.Public Or _
              Reflection.BindingFlags.NonPublic Or _
              Reflection.BindingFlags.Instance Or _
              Reflection.BindingFlags.IgnoreCase)
        If fld Is Nothing Then
            Return Nothing
        Else
            Return CType(fld.GetValue(Me), Control)
        End If
    End Function

End Class
