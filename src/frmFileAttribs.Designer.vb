<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileAttribs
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFileAttribs))
        Me.gbAttributes = New System.Windows.Forms.GroupBox
        Me.gbAttribRO = New System.Windows.Forms.GroupBox
        Me.chkDevice = New System.Windows.Forms.CheckBox
        Me.chkSparseFile = New System.Windows.Forms.CheckBox
        Me.chkReparsePoint = New System.Windows.Forms.CheckBox
        Me.chkOffline = New System.Windows.Forms.CheckBox
        Me.Encrypted = New System.Windows.Forms.CheckBox
        Me.chkTemporary = New System.Windows.Forms.CheckBox
        Me.chkCompressed = New System.Windows.Forms.CheckBox
        Me.btnSaveFileAttribs = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblAttributeDescription = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.gbAttribEdit = New System.Windows.Forms.GroupBox
        Me.chkContentIndexed = New System.Windows.Forms.CheckBox
        Me.chkArchive = New System.Windows.Forms.CheckBox
        Me.chkSystem = New System.Windows.Forms.CheckBox
        Me.chkReadOnly = New System.Windows.Forms.CheckBox
        Me.chkHidden = New System.Windows.Forms.CheckBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbAttributes.SuspendLayout()
        Me.gbAttribRO.SuspendLayout()
        Me.gbAttribEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbAttributes
        '
        Me.gbAttributes.BackColor = System.Drawing.Color.White
        Me.gbAttributes.Controls.Add(Me.gbAttribRO)
        Me.gbAttributes.Controls.Add(Me.btnSaveFileAttribs)
        Me.gbAttributes.Controls.Add(Me.btnCancel)
        Me.gbAttributes.Controls.Add(Me.lblAttributeDescription)
        Me.gbAttributes.Controls.Add(Me.lblInstructions)
        Me.gbAttributes.Controls.Add(Me.gbAttribEdit)
        Me.gbAttributes.Location = New System.Drawing.Point(10, 10)
        Me.gbAttributes.Name = "gbAttributes"
        Me.gbAttributes.Size = New System.Drawing.Size(590, 315)
        Me.gbAttributes.TabIndex = 4
        Me.gbAttributes.TabStop = False
        Me.gbAttributes.Text = "File Attribute Editing:"
        '
        'gbAttribRO
        '
        Me.gbAttribRO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbAttribRO.Controls.Add(Me.chkDevice)
        Me.gbAttribRO.Controls.Add(Me.chkSparseFile)
        Me.gbAttribRO.Controls.Add(Me.chkReparsePoint)
        Me.gbAttribRO.Controls.Add(Me.chkOffline)
        Me.gbAttribRO.Controls.Add(Me.Encrypted)
        Me.gbAttribRO.Controls.Add(Me.chkTemporary)
        Me.gbAttribRO.Controls.Add(Me.chkCompressed)
        Me.gbAttribRO.Location = New System.Drawing.Point(225, 80)
        Me.gbAttribRO.Name = "gbAttribRO"
        Me.gbAttribRO.Size = New System.Drawing.Size(190, 215)
        Me.gbAttribRO.TabIndex = 21
        Me.gbAttribRO.TabStop = False
        Me.gbAttribRO.Text = "Read-Only File Attributes"
        '
        'chkDevice
        '
        Me.chkDevice.AutoSize = True
        Me.chkDevice.Location = New System.Drawing.Point(15, 180)
        Me.chkDevice.Name = "chkDevice"
        Me.chkDevice.Size = New System.Drawing.Size(60, 17)
        Me.chkDevice.TabIndex = 26
        Me.chkDevice.Tag = "(Reserved for future operating system use)"
        Me.chkDevice.Text = "Device"
        Me.chkDevice.UseVisualStyleBackColor = True
        '
        'chkSparseFile
        '
        Me.chkSparseFile.AutoSize = True
        Me.chkSparseFile.Location = New System.Drawing.Point(15, 155)
        Me.chkSparseFile.Name = "chkSparseFile"
        Me.chkSparseFile.Size = New System.Drawing.Size(75, 17)
        Me.chkSparseFile.TabIndex = 25
        Me.chkSparseFile.Tag = "The file is a sparse file. Sparse files are typically large files whose data are " & _
            "mostly zeros."
        Me.chkSparseFile.Text = "Sparse file"
        Me.chkSparseFile.UseVisualStyleBackColor = True
        '
        'chkReparsePoint
        '
        Me.chkReparsePoint.AutoSize = True
        Me.chkReparsePoint.Location = New System.Drawing.Point(15, 130)
        Me.chkReparsePoint.Name = "chkReparsePoint"
        Me.chkReparsePoint.Size = New System.Drawing.Size(131, 17)
        Me.chkReparsePoint.TabIndex = 24
        Me.chkReparsePoint.Tag = "The file contains a reparse point, which is a block of user-defined data associate" & _
            "d with a file or a directory."
        Me.chkReparsePoint.Text = "Contains reparse point"
        Me.chkReparsePoint.UseVisualStyleBackColor = True
        '
        'chkOffline
        '
        Me.chkOffline.AutoSize = True
        Me.chkOffline.Location = New System.Drawing.Point(15, 105)
        Me.chkOffline.Name = "chkOffline"
        Me.chkOffline.Size = New System.Drawing.Size(56, 17)
        Me.chkOffline.TabIndex = 23
        Me.chkOffline.Tag = "The file is offline. The data of the file is not immediately available."
        Me.chkOffline.Text = "Offline"
        Me.chkOffline.UseVisualStyleBackColor = True
        '
        'Encrypted
        '
        Me.Encrypted.AutoSize = True
        Me.Encrypted.Location = New System.Drawing.Point(15, 80)
        Me.Encrypted.Name = "Encrypted"
        Me.Encrypted.Size = New System.Drawing.Size(74, 17)
        Me.Encrypted.TabIndex = 22
        Me.Encrypted.Tag = "The file or directory is encrypted. For a file, this means that all data in the fi" & _
            "le is encrypted. For a directory, this means that encryption is the default for " & _
            "newly created files and directories."
        Me.Encrypted.Text = "Encrypted"
        Me.Encrypted.UseVisualStyleBackColor = True
        '
        'chkTemporary
        '
        Me.chkTemporary.AutoSize = True
        Me.chkTemporary.Location = New System.Drawing.Point(15, 55)
        Me.chkTemporary.Name = "chkTemporary"
        Me.chkTemporary.Size = New System.Drawing.Size(76, 17)
        Me.chkTemporary.TabIndex = 21
        Me.chkTemporary.Tag = resources.GetString("chkTemporary.Tag")
        Me.chkTemporary.Text = "Temporary"
        Me.chkTemporary.UseVisualStyleBackColor = True
        '
        'chkCompressed
        '
        Me.chkCompressed.AutoSize = True
        Me.chkCompressed.Location = New System.Drawing.Point(15, 30)
        Me.chkCompressed.Name = "chkCompressed"
        Me.chkCompressed.Size = New System.Drawing.Size(84, 17)
        Me.chkCompressed.TabIndex = 20
        Me.chkCompressed.Tag = "The file is in a compressed format."
        Me.chkCompressed.Text = "Compressed"
        Me.chkCompressed.UseVisualStyleBackColor = True
        '
        'btnSaveFileAttribs
        '
        Me.btnSaveFileAttribs.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSaveFileAttribs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveFileAttribs.Image = CType(resources.GetObject("btnSaveFileAttribs.Image"), System.Drawing.Image)
        Me.btnSaveFileAttribs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveFileAttribs.Location = New System.Drawing.Point(435, 218)
        Me.btnSaveFileAttribs.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnSaveFileAttribs.Name = "btnSaveFileAttribs"
        Me.btnSaveFileAttribs.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnSaveFileAttribs.Size = New System.Drawing.Size(145, 32)
        Me.btnSaveFileAttribs.TabIndex = 24
        Me.btnSaveFileAttribs.Text = "   Change Attributes!"
        Me.btnSaveFileAttribs.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(435, 258)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnCancel.Size = New System.Drawing.Size(145, 32)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "    Close Window"
        Me.ToolTip.SetToolTip(Me.btnCancel, "Close the file attribute management window - any unsaved changes will be lost")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblAttributeDescription
        '
        Me.lblAttributeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttributeDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblAttributeDescription.Location = New System.Drawing.Point(175, 21)
        Me.lblAttributeDescription.Name = "lblAttributeDescription"
        Me.lblAttributeDescription.Size = New System.Drawing.Size(405, 54)
        Me.lblAttributeDescription.TabIndex = 23
        Me.lblAttributeDescription.Text = "lblAttributeDescription"
        '
        'lblInstructions
        '
        Me.lblInstructions.AutoSize = True
        Me.lblInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(15, 21)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(150, 16)
        Me.lblInstructions.TabIndex = 22
        Me.lblInstructions.Text = "Attribute description:"
        '
        'gbAttribEdit
        '
        Me.gbAttribEdit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbAttribEdit.Controls.Add(Me.chkContentIndexed)
        Me.gbAttribEdit.Controls.Add(Me.chkArchive)
        Me.gbAttribEdit.Controls.Add(Me.chkSystem)
        Me.gbAttribEdit.Controls.Add(Me.chkReadOnly)
        Me.gbAttribEdit.Controls.Add(Me.chkHidden)
        Me.gbAttribEdit.Location = New System.Drawing.Point(15, 80)
        Me.gbAttribEdit.Name = "gbAttribEdit"
        Me.gbAttribEdit.Size = New System.Drawing.Size(190, 215)
        Me.gbAttribEdit.TabIndex = 20
        Me.gbAttribEdit.TabStop = False
        Me.gbAttribEdit.Text = "Editable File Attributes"
        '
        'chkContentIndexed
        '
        Me.chkContentIndexed.AutoSize = True
        Me.chkContentIndexed.Location = New System.Drawing.Point(15, 130)
        Me.chkContentIndexed.Name = "chkContentIndexed"
        Me.chkContentIndexed.Size = New System.Drawing.Size(103, 17)
        Me.chkContentIndexed.TabIndex = 22
        Me.chkContentIndexed.Tag = "The file will be indexed by the operating system's content indexing service."
        Me.chkContentIndexed.Text = "Content indexed"
        Me.chkContentIndexed.UseVisualStyleBackColor = True
        '
        'chkArchive
        '
        Me.chkArchive.AutoSize = True
        Me.chkArchive.Location = New System.Drawing.Point(15, 105)
        Me.chkArchive.Name = "chkArchive"
        Me.chkArchive.Size = New System.Drawing.Size(62, 17)
        Me.chkArchive.TabIndex = 21
        Me.chkArchive.Tag = "The file's archive status. Applications use this attribute to mark files for back" & _
            "up or removal."
        Me.chkArchive.Text = "Archive"
        Me.chkArchive.UseVisualStyleBackColor = True
        '
        'chkSystem
        '
        Me.chkSystem.AutoSize = True
        Me.chkSystem.Location = New System.Drawing.Point(15, 80)
        Me.chkSystem.Name = "chkSystem"
        Me.chkSystem.Size = New System.Drawing.Size(60, 17)
        Me.chkSystem.TabIndex = 20
        Me.chkSystem.Tag = "The files are system files and part of the operating system or are used exclusive" & _
            "ly by the operating system."
        Me.chkSystem.Text = "System"
        Me.chkSystem.UseVisualStyleBackColor = True
        '
        'chkReadOnly
        '
        Me.chkReadOnly.AutoSize = True
        Me.chkReadOnly.Location = New System.Drawing.Point(15, 30)
        Me.chkReadOnly.Name = "chkReadOnly"
        Me.chkReadOnly.Size = New System.Drawing.Size(74, 17)
        Me.chkReadOnly.TabIndex = 18
        Me.chkReadOnly.Tag = "The files are read-only."
        Me.chkReadOnly.Text = "Read only"
        Me.chkReadOnly.UseVisualStyleBackColor = True
        '
        'chkHidden
        '
        Me.chkHidden.AutoSize = True
        Me.chkHidden.Location = New System.Drawing.Point(15, 55)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(60, 17)
        Me.chkHidden.TabIndex = 19
        Me.chkHidden.Tag = "The files are hidden, and thus is not included in an ordinary directory listing."
        Me.chkHidden.Text = "Hidden"
        Me.chkHidden.UseVisualStyleBackColor = True
        '
        'frmFileAttribs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(608, 333)
        Me.Controls.Add(Me.gbAttributes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFileAttribs"
        Me.Text = "File Attribute Management"
        Me.gbAttributes.ResumeLayout(False)
        Me.gbAttributes.PerformLayout()
        Me.gbAttribRO.ResumeLayout(False)
        Me.gbAttribRO.PerformLayout()
        Me.gbAttribEdit.ResumeLayout(False)
        Me.gbAttribEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbAttributes As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents gbAttribRO As System.Windows.Forms.GroupBox
    Friend WithEvents gbAttribEdit As System.Windows.Forms.GroupBox
    Friend WithEvents chkReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkHidden As System.Windows.Forms.CheckBox
    Friend WithEvents chkSparseFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkReparsePoint As System.Windows.Forms.CheckBox
    Friend WithEvents chkOffline As System.Windows.Forms.CheckBox
    Friend WithEvents Encrypted As System.Windows.Forms.CheckBox
    Friend WithEvents chkTemporary As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompressed As System.Windows.Forms.CheckBox
    Friend WithEvents chkContentIndexed As System.Windows.Forms.CheckBox
    Friend WithEvents chkArchive As System.Windows.Forms.CheckBox
    Friend WithEvents chkSystem As System.Windows.Forms.CheckBox
    Friend WithEvents chkDevice As System.Windows.Forms.CheckBox
    Friend WithEvents lblAttributeDescription As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents btnSaveFileAttribs As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
