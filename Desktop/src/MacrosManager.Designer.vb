<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MacrosManager
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlv = New TSSFL.UIControl.TListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chText = New System.Windows.Forms.ColumnHeader()
        Me.chCate = New System.Windows.Forms.ColumnHeader()
        Me.bAdd = New System.Windows.Forms.Button()
        Me.bEdit = New System.Windows.Forms.Button()
        Me.bDel = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.lGray = New System.Windows.Forms.Label()
        Me.lNormal = New System.Windows.Forms.Label()
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chText, Me.chCate})
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 9)
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New System.Drawing.Size(650, 571)
        Me.tlv.TabIndex = 0
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Tag = "name"
        Me.chName.Text = "Name"
        Me.chName.Width = 185
        '
        'chText
        '
        Me.chText.Tag = "stext"
        Me.chText.Text = "(Sample) Text"
        Me.chText.Width = 267
        '
        'chCate
        '
        Me.chCate.Tag = "categ"
        Me.chCate.Text = "Category"
        Me.chCate.Width = 167
        '
        'bAdd
        '
        Me.bAdd.AccessibleDescription = "add3"
        Me.bAdd.Location = New System.Drawing.Point(242, 589)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New System.Drawing.Size(111, 27)
        Me.bAdd.TabIndex = 1
        Me.bAdd.Text = "Hinzufügen(&A)..."
        Me.bAdd.UseVisualStyleBackColor = True
        '
        'bEdit
        '
        Me.bEdit.AccessibleDescription = "edit3"
        Me.bEdit.Location = New System.Drawing.Point(362, 589)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(93, 27)
        Me.bEdit.TabIndex = 2
        Me.bEdit.Text = "&Edit..."
        Me.bEdit.UseVisualStyleBackColor = True
        '
        'bDel
        '
        Me.bDel.AccessibleDescription = "del2"
        Me.bDel.Location = New System.Drawing.Point(464, 589)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(93, 27)
        Me.bDel.TabIndex = 3
        Me.bDel.Text = "&Delete"
        Me.bDel.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(566, 589)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(93, 27)
        Me.bCancel.TabIndex = 4
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'lGray
        '
        Me.lGray.AccessibleDescription = "pred"
        Me.lGray.AutoSize = True
        Me.lGray.ForeColor = System.Drawing.Color.Gray
        Me.lGray.Location = New System.Drawing.Point(9, 585)
        Me.lGray.Name = "lGray"
        Me.lGray.Size = New System.Drawing.Size(102, 15)
        Me.lGray.TabIndex = 34
        Me.lGray.Text = "Gray - Predefined."
        '
        'lNormal
        '
        Me.lNormal.AccessibleDescription = "userd"
        Me.lNormal.AutoSize = True
        Me.lNormal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lNormal.Location = New System.Drawing.Point(9, 606)
        Me.lNormal.Name = "lNormal"
        Me.lNormal.Size = New System.Drawing.Size(129, 15)
        Me.lNormal.TabIndex = 34
        Me.lNormal.Text = "Normal - User-defined."
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 1600
        '
        'MacrosManager
        '
        Me.AccessibleDescription = "mc"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(668, 625)
        Me.Controls.Add(Me.lNormal)
        Me.Controls.Add(Me.lGray)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bDel)
        Me.Controls.Add(Me.bEdit)
        Me.Controls.Add(Me.bAdd)
        Me.Controls.Add(Me.tlv)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MacrosManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Macros Manager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents chName As ColumnHeader
    Friend WithEvents chText As ColumnHeader
    Friend WithEvents chCate As ColumnHeader
    Friend WithEvents bAdd As Button
    Friend WithEvents bEdit As Button
    Friend WithEvents bDel As Button
    Friend WithEvents bCancel As Button
    Friend WithEvents lGray As Label
    Friend WithEvents lNormal As Label
    Friend WithEvents t As Timer
End Class
