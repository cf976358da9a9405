<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.chkLastGroup = New System.Windows.Forms.CheckBox
        Me.chkClassModules = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkSaveLastView = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkAccessItems = New System.Windows.Forms.CheckBox
        Me.chkDBModal = New System.Windows.Forms.CheckBox
        Me.lblCaption = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.frmDBOpen = New System.Windows.Forms.GroupBox
        Me.op2 = New System.Windows.Forms.RadioButton
        Me.op1 = New System.Windows.Forms.RadioButton
        Me.lblSprache = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.op4 = New System.Windows.Forms.RadioButton
        Me.op3 = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmDBOpen.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(332, 366)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'chkLastGroup
        '
        Me.chkLastGroup.AutoSize = True
        Me.chkLastGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLastGroup.Location = New System.Drawing.Point(12, 123)
        Me.chkLastGroup.Name = "chkLastGroup"
        Me.chkLastGroup.Size = New System.Drawing.Size(162, 17)
        Me.chkLastGroup.TabIndex = 4
        Me.chkLastGroup.Text = "Merke die letzte Gruppe"
        Me.chkLastGroup.UseVisualStyleBackColor = True
        '
        'chkClassModules
        '
        Me.chkClassModules.AutoSize = True
        Me.chkClassModules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClassModules.Location = New System.Drawing.Point(12, 195)
        Me.chkClassModules.Name = "chkClassModules"
        Me.chkClassModules.Size = New System.Drawing.Size(461, 17)
        Me.chkClassModules.TabIndex = 8
        Me.chkClassModules.Text = "Sollen Klassenmodule / Module im Datenbankfenster unterschieden werden?"
        Me.chkClassModules.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(258, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "(Der erste Aufruf der Module wird dadurch langsamer)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(343, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "(Das Datenbankfenster wird mit der zuletzt geöffneten Gruppe geöffnet)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 329)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(423, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Damit Systemtabellen angezeigt werden können müssen Sie in den Navigationsoptione" & _
            "n"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(341, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "(Das Datenbankfenster wird mit der zuletzt gewählten Ansicht geöffnet)"
        '
        'chkSaveLastView
        '
        Me.chkSaveLastView.AutoSize = True
        Me.chkSaveLastView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveLastView.Location = New System.Drawing.Point(12, 159)
        Me.chkSaveLastView.Name = "chkSaveLastView"
        Me.chkSaveLastView.Size = New System.Drawing.Size(146, 17)
        Me.chkSaveLastView.TabIndex = 6
        Me.chkSaveLastView.Text = "Merke letzte Ansicht."
        Me.chkSaveLastView.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 251)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(233, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "(z.B: Erstellt eine Tabelle in der Entwurfsansicht)"
        '
        'chkAccessItems
        '
        Me.chkAccessItems.AutoSize = True
        Me.chkAccessItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAccessItems.Location = New System.Drawing.Point(12, 231)
        Me.chkAccessItems.Name = "chkAccessItems"
        Me.chkAccessItems.Size = New System.Drawing.Size(445, 17)
        Me.chkAccessItems.TabIndex = 10
        Me.chkAccessItems.Text = "Sollen die Access (Neu) Einträge im Datenbankfenster angezeigt werden?"
        Me.chkAccessItems.UseVisualStyleBackColor = True
        '
        'chkDBModal
        '
        Me.chkDBModal.AutoSize = True
        Me.chkDBModal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDBModal.Location = New System.Drawing.Point(12, 267)
        Me.chkDBModal.Name = "chkDBModal"
        Me.chkDBModal.Size = New System.Drawing.Size(335, 17)
        Me.chkDBModal.TabIndex = 12
        Me.chkDBModal.Text = "Nach Auswahl das Datenbankfenster geöffnet lassen ."
        Me.chkDBModal.UseVisualStyleBackColor = True
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.White
        Me.lblCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Navy
        Me.lblCaption.Location = New System.Drawing.Point(12, 9)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(321, 19)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "Optionen des DORVAFEN Datenbankfensters"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.GA32
        Me.PictureBox1.Location = New System.Drawing.Point(453, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 414)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(0, 13)
        Me.LinkLabel1.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 373)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(139, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "© 2009-2011 DORVAFEN Norbenix"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(155, 373)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(117, 13)
        Me.LinkLabel2.TabIndex = 17
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "mailto:info@vendor.example"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 386)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(117, 13)
        Me.LinkLabel3.TabIndex = 19
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "http://www.vendor.example"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(155, 386)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(143, 13)
        Me.LinkLabel4.TabIndex = 20
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "http://www.addinsite.example"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 342)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(242, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "den Haken bei ""Systemobjekte anzeigen"" setzen."
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(13, 28)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(42, 13)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Version"
        '
        'frmDBOpen
        '
        Me.frmDBOpen.Controls.Add(Me.op2)
        Me.frmDBOpen.Controls.Add(Me.op1)
        Me.frmDBOpen.Location = New System.Drawing.Point(34, 282)
        Me.frmDBOpen.Name = "frmDBOpen"
        Me.frmDBOpen.Size = New System.Drawing.Size(443, 31)
        Me.frmDBOpen.TabIndex = 13
        Me.frmDBOpen.TabStop = False
        Me.frmDBOpen.Visible = False
        '
        'op2
        '
        Me.op2.AutoSize = True
        Me.op2.Location = New System.Drawing.Point(183, 10)
        Me.op2.Name = "op2"
        Me.op2.Size = New System.Drawing.Size(155, 17)
        Me.op2.TabIndex = 1
        Me.op2.Text = "Über allen Fenstern (Modal)"
        Me.op2.UseVisualStyleBackColor = True
        '
        'op1
        '
        Me.op1.AutoSize = True
        Me.op1.Checked = True
        Me.op1.Location = New System.Drawing.Point(12, 10)
        Me.op1.Name = "op1"
        Me.op1.Size = New System.Drawing.Size(84, 17)
        Me.op1.TabIndex = 0
        Me.op1.TabStop = True
        Me.op1.Text = "in Taskleiste"
        Me.op1.UseVisualStyleBackColor = True
        '
        'lblSprache
        '
        Me.lblSprache.AutoSize = True
        Me.lblSprache.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSprache.Location = New System.Drawing.Point(9, 70)
        Me.lblSprache.Name = "lblSprache"
        Me.lblSprache.Size = New System.Drawing.Size(96, 13)
        Me.lblSprache.TabIndex = 2
        Me.lblSprache.Text = "DBC Language:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.op4)
        Me.GroupBox1.Controls.Add(Me.op3)
        Me.GroupBox1.Location = New System.Drawing.Point(34, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(444, 31)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'op4
        '
        Me.op4.AutoSize = True
        Me.op4.Location = New System.Drawing.Point(184, 10)
        Me.op4.Name = "op4"
        Me.op4.Size = New System.Drawing.Size(65, 17)
        Me.op4.TabIndex = 1
        Me.op4.Text = "Englisch"
        Me.op4.UseVisualStyleBackColor = True
        '
        'op3
        '
        Me.op3.AutoSize = True
        Me.op3.Checked = True
        Me.op3.Location = New System.Drawing.Point(12, 10)
        Me.op3.Name = "op3"
        Me.op3.Size = New System.Drawing.Size(65, 17)
        Me.op3.TabIndex = 0
        Me.op3.TabStop = True
        Me.op3.Text = "Deutsch"
        Me.op3.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(490, 407)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblSprache)
        Me.Controls.Add(Me.frmDBOpen)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.chkDBModal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkAccessItems)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkSaveLastView)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkClassModules)
        Me.Controls.Add(Me.chkLastGroup)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Optionen"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmDBOpen.ResumeLayout(False)
        Me.frmDBOpen.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkLastGroup As System.Windows.Forms.CheckBox
    Friend WithEvents chkClassModules As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkSaveLastView As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAccessItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkDBModal As System.Windows.Forms.CheckBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents frmDBOpen As System.Windows.Forms.GroupBox
    Friend WithEvents op2 As System.Windows.Forms.RadioButton
    Friend WithEvents op1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSprache As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents op4 As System.Windows.Forms.RadioButton
    Friend WithEvents op3 As System.Windows.Forms.RadioButton

End Class
