<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectPersons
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
        Me.tlv = New TSSFL.UIControl.TListView()
        Me.chFullName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chEmail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chBirthday = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chAge = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chNickname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTitle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chGender = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chCategory = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bAll = New System.Windows.Forms.Button()
        Me.bNone = New System.Windows.Forms.Button()
        Me.bInvert = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.CheckBoxes = True
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chFullName, Me.chEmail, Me.chBirthday, Me.chAge, Me.chNickname, Me.chTitle, Me.chGender, Me.chCategory})
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 8)
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New System.Drawing.Size(852, 423)
        Me.tlv.TabIndex = 0
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chFullName
        '
        Me.chFullName.Tag = "full_name"
        Me.chFullName.Text = "Full Name"
        Me.chFullName.Width = 133
        '
        'chEmail
        '
        Me.chEmail.Tag = "ead"
        Me.chEmail.Text = "eMail Address"
        Me.chEmail.Width = 145
        '
        'chBirthday
        '
        Me.chBirthday.Tag = "birth"
        Me.chBirthday.Text = "Birthday"
        Me.chBirthday.Width = 100
        '
        'chAge
        '
        Me.chAge.Tag = "age"
        Me.chAge.Text = "Age"
        '
        'chNickname
        '
        Me.chNickname.Tag = "nname"
        Me.chNickname.Text = "Nickname"
        Me.chNickname.Width = 97
        '
        'chTitle
        '
        Me.chTitle.Tag = "tt"
        Me.chTitle.Text = "Title"
        Me.chTitle.Width = 109
        '
        'chGender
        '
        Me.chGender.Tag = "gen"
        Me.chGender.Text = "Gender"
        Me.chGender.Width = 75
        '
        'chCategory
        '
        Me.chCategory.Text = ""
        Me.chCategory.Width = 105
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(768, 440)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(93, 27)
        Me.bCancel.TabIndex = 5
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.Location = New System.Drawing.Point(666, 440)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(93, 27)
        Me.bOK.TabIndex = 4
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'bAll
        '
        Me.bAll.AccessibleDescription = "all_s"
        Me.bAll.Location = New System.Drawing.Point(9, 440)
        Me.bAll.Name = "bAll"
        Me.bAll.Size = New System.Drawing.Size(93, 27)
        Me.bAll.TabIndex = 1
        Me.bAll.Text = "&All"
        Me.bAll.UseVisualStyleBackColor = True
        '
        'bNone
        '
        Me.bNone.AccessibleDescription = "none_s"
        Me.bNone.Location = New System.Drawing.Point(111, 440)
        Me.bNone.Name = "bNone"
        Me.bNone.Size = New System.Drawing.Size(93, 27)
        Me.bNone.TabIndex = 2
        Me.bNone.Text = "N&one"
        Me.bNone.UseVisualStyleBackColor = True
        '
        'bInvert
        '
        Me.bInvert.AccessibleDescription = "invert"
        Me.bInvert.Location = New System.Drawing.Point(213, 440)
        Me.bInvert.Name = "bInvert"
        Me.bInvert.Size = New System.Drawing.Size(93, 27)
        Me.bInvert.TabIndex = 3
        Me.bInvert.Text = "&Invert"
        Me.bInvert.UseVisualStyleBackColor = True
        '
        'SelectPersons
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(869, 478)
        Me.Controls.Add(Me.bInvert)
        Me.Controls.Add(Me.bNone)
        Me.Controls.Add(Me.bAll)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.tlv)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectPersons"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Contacts"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlv As TSSFL.UIControl.TListView
    Friend WithEvents chFullName As ColumnHeader
    Friend WithEvents chEmail As ColumnHeader
    Friend WithEvents chBirthday As ColumnHeader
    Friend WithEvents chAge As ColumnHeader
    Friend WithEvents chNickname As ColumnHeader
    Friend WithEvents chTitle As ColumnHeader
    Friend WithEvents chGender As ColumnHeader
    Friend WithEvents chCategory As ColumnHeader
    Friend WithEvents bCancel As Button
    Friend WithEvents bOK As Button
    Friend WithEvents bAll As Button
    Friend WithEvents bNone As Button
    Friend WithEvents bInvert As Button
End Class
