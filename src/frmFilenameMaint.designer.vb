<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilenameMaint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFilenameMaint))
        Me.gbEdit = New System.Windows.Forms.GroupBox
        Me.btnRandApply = New System.Windows.Forms.Button
        Me.btnRandPreview = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblRand2 = New System.Windows.Forms.Label
        Me.numRandomLength = New System.Windows.Forms.NumericUpDown
        Me.lblRand1 = New System.Windows.Forms.Label
        Me.btnEnumApply = New System.Windows.Forms.Button
        Me.btnEnumPreview = New System.Windows.Forms.Button
        Me.gbEnum = New System.Windows.Forms.GroupBox
        Me.txtEnumSuffix = New System.Windows.Forms.TextBox
        Me.txtEnumPrefix = New System.Windows.Forms.TextBox
        Me.numEnumStart = New System.Windows.Forms.NumericUpDown
        Me.lblEnum3 = New System.Windows.Forms.Label
        Me.lblEnum2 = New System.Windows.Forms.Label
        Me.lblEnum1 = New System.Windows.Forms.Label
        Me.btnExtApply = New System.Windows.Forms.Button
        Me.btnPatternApply = New System.Windows.Forms.Button
        Me.btnChrApply = New System.Windows.Forms.Button
        Me.btnExtPreview = New System.Windows.Forms.Button
        Me.btnPatternPreview = New System.Windows.Forms.Button
        Me.btnChrPreview = New System.Windows.Forms.Button
        Me.gbExt = New System.Windows.Forms.GroupBox
        Me.txtExtTo = New System.Windows.Forms.TextBox
        Me.lblExt4 = New System.Windows.Forms.Label
        Me.txtExtFrom = New System.Windows.Forms.TextBox
        Me.lblExt3 = New System.Windows.Forms.Label
        Me.lblExt2 = New System.Windows.Forms.Label
        Me.lblExt1 = New System.Windows.Forms.Label
        Me.gbPattern = New System.Windows.Forms.GroupBox
        Me.txtPatternTo = New System.Windows.Forms.TextBox
        Me.lblPattern2 = New System.Windows.Forms.Label
        Me.txtPatternFrom = New System.Windows.Forms.TextBox
        Me.lblPattern1 = New System.Windows.Forms.Label
        Me.gbChr = New System.Windows.Forms.GroupBox
        Me.numCharsN = New System.Windows.Forms.NumericUpDown
        Me.txtCharsToUse = New System.Windows.Forms.TextBox
        Me.lblChars2 = New System.Windows.Forms.Label
        Me.rbCharsLast = New System.Windows.Forms.RadioButton
        Me.lblChars1 = New System.Windows.Forms.Label
        Me.rbCharsFirst = New System.Windows.Forms.RadioButton
        Me.gbPreview = New System.Windows.Forms.GroupBox
        Me.lvPreview = New System.Windows.Forms.ListView
        Me.colPrev_Icon = New System.Windows.Forms.ColumnHeader
        Me.colPrev_FilePath = New System.Windows.Forms.ColumnHeader
        Me.colPrev_FileName = New System.Windows.Forms.ColumnHeader
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Me.lvHidden = New System.Windows.Forms.ListView
        Me.PrevIcon = New System.Windows.Forms.ColumnHeader
        Me.Prev = New System.Windows.Forms.ColumnHeader
        Me.FinalIcon = New System.Windows.Forms.ColumnHeader
        Me.Final = New System.Windows.Forms.ColumnHeader
        Me.MainForm = New System.Windows.Forms.ColumnHeader
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lvFinal = New System.Windows.Forms.ListView
        Me.colFinal_Icon = New System.Windows.Forms.ColumnHeader
        Me.colFinal_FilePath = New System.Windows.Forms.ColumnHeader
        Me.colFinal_FileName = New System.Windows.Forms.ColumnHeader
        Me.gbControls = New System.Windows.Forms.GroupBox
        Me.btnUndoFinal = New System.Windows.Forms.Button
        Me.btnCopyFinalToPreview = New System.Windows.Forms.Button
        Me.btnUndoPreview = New System.Windows.Forms.Button
        Me.btnRenameFiles = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkPreserveFilename = New System.Windows.Forms.CheckBox
        Me.gbEdit.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numRandomLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEnum.SuspendLayout()
        CType(Me.numEnumStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExt.SuspendLayout()
        Me.gbPattern.SuspendLayout()
        Me.gbChr.SuspendLayout()
        CType(Me.numCharsN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPreview.SuspendLayout()
        Me.TableLayoutPanel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbEdit
        '
        Me.gbEdit.BackColor = System.Drawing.Color.White
        Me.gbEdit.Controls.Add(Me.btnRandApply)
        Me.gbEdit.Controls.Add(Me.btnRandPreview)
        Me.gbEdit.Controls.Add(Me.GroupBox1)
        Me.gbEdit.Controls.Add(Me.btnEnumApply)
        Me.gbEdit.Controls.Add(Me.btnEnumPreview)
        Me.gbEdit.Controls.Add(Me.gbEnum)
        Me.gbEdit.Controls.Add(Me.btnExtApply)
        Me.gbEdit.Controls.Add(Me.btnPatternApply)
        Me.gbEdit.Controls.Add(Me.btnChrApply)
        Me.gbEdit.Controls.Add(Me.btnExtPreview)
        Me.gbEdit.Controls.Add(Me.btnPatternPreview)
        Me.gbEdit.Controls.Add(Me.btnChrPreview)
        Me.gbEdit.Controls.Add(Me.gbExt)
        Me.gbEdit.Controls.Add(Me.gbPattern)
        Me.gbEdit.Controls.Add(Me.gbChr)
        Me.gbEdit.Location = New System.Drawing.Point(3, 3)
        Me.gbEdit.Name = "gbEdit"
        Me.gbEdit.Size = New System.Drawing.Size(687, 328)
        Me.gbEdit.TabIndex = 0
        Me.gbEdit.TabStop = False
        Me.gbEdit.Text = "File Name Editing:"
        '
        'btnRandApply
        '
        Me.btnRandApply.Image = CType(resources.GetObject("btnRandApply.Image"), System.Drawing.Image)
        Me.btnRandApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRandApply.Location = New System.Drawing.Point(601, 281)
        Me.btnRandApply.Name = "btnRandApply"
        Me.btnRandApply.Size = New System.Drawing.Size(70, 23)
        Me.btnRandApply.TabIndex = 19
        Me.btnRandApply.Text = "Apply  "
        Me.btnRandApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnRandApply, "Modify the final file name list (this won't actually rename files yet)")
        Me.btnRandApply.UseVisualStyleBackColor = True
        '
        'btnRandPreview
        '
        Me.btnRandPreview.Image = CType(resources.GetObject("btnRandPreview.Image"), System.Drawing.Image)
        Me.btnRandPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRandPreview.Location = New System.Drawing.Point(521, 281)
        Me.btnRandPreview.Name = "btnRandPreview"
        Me.btnRandPreview.Size = New System.Drawing.Size(70, 23)
        Me.btnRandPreview.TabIndex = 18
        Me.btnRandPreview.Text = "Preview"
        Me.btnRandPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnRandPreview, "Preview changes that this would make before applying them")
        Me.btnRandPreview.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.lblRand2)
        Me.GroupBox1.Controls.Add(Me.numRandomLength)
        Me.GroupBox1.Controls.Add(Me.lblRand1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 270)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(495, 45)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Randomization"
        '
        'lblRand2
        '
        Me.lblRand2.ForeColor = System.Drawing.Color.Silver
        Me.lblRand2.Location = New System.Drawing.Point(194, 11)
        Me.lblRand2.Name = "lblRand2"
        Me.lblRand2.Size = New System.Drawing.Size(297, 27)
        Me.lblRand2.TabIndex = 8
        Me.lblRand2.Text = "Won't change file extensions.  Preview gives an example of altered names.  Applyin" & _
            "g will produce different actual names."
        '
        'numRandomLength
        '
        Me.numRandomLength.BackColor = System.Drawing.Color.White
        Me.numRandomLength.Location = New System.Drawing.Point(136, 16)
        Me.numRandomLength.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.numRandomLength.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numRandomLength.Name = "numRandomLength"
        Me.numRandomLength.Size = New System.Drawing.Size(50, 20)
        Me.numRandomLength.TabIndex = 7
        Me.numRandomLength.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'lblRand1
        '
        Me.lblRand1.AutoSize = True
        Me.lblRand1.Location = New System.Drawing.Point(8, 18)
        Me.lblRand1.Name = "lblRand1"
        Me.lblRand1.Size = New System.Drawing.Size(122, 13)
        Me.lblRand1.TabIndex = 0
        Me.lblRand1.Text = "File random name length"
        '
        'btnEnumApply
        '
        Me.btnEnumApply.Image = CType(resources.GetObject("btnEnumApply.Image"), System.Drawing.Image)
        Me.btnEnumApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnumApply.Location = New System.Drawing.Point(601, 215)
        Me.btnEnumApply.Name = "btnEnumApply"
        Me.btnEnumApply.Size = New System.Drawing.Size(70, 23)
        Me.btnEnumApply.TabIndex = 16
        Me.btnEnumApply.Text = "Apply  "
        Me.btnEnumApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnEnumApply, "Modify the final file name list (this won't actually rename files yet)")
        Me.btnEnumApply.UseVisualStyleBackColor = True
        '
        'btnEnumPreview
        '
        Me.btnEnumPreview.Image = CType(resources.GetObject("btnEnumPreview.Image"), System.Drawing.Image)
        Me.btnEnumPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnumPreview.Location = New System.Drawing.Point(521, 215)
        Me.btnEnumPreview.Name = "btnEnumPreview"
        Me.btnEnumPreview.Size = New System.Drawing.Size(70, 23)
        Me.btnEnumPreview.TabIndex = 15
        Me.btnEnumPreview.Text = "Preview"
        Me.btnEnumPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnEnumPreview, "Preview changes that this would make before applying them")
        Me.btnEnumPreview.UseVisualStyleBackColor = True
        '
        'gbEnum
        '
        Me.gbEnum.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbEnum.Controls.Add(Me.chkPreserveFilename)
        Me.gbEnum.Controls.Add(Me.txtEnumSuffix)
        Me.gbEnum.Controls.Add(Me.txtEnumPrefix)
        Me.gbEnum.Controls.Add(Me.numEnumStart)
        Me.gbEnum.Controls.Add(Me.lblEnum3)
        Me.gbEnum.Controls.Add(Me.lblEnum2)
        Me.gbEnum.Controls.Add(Me.lblEnum1)
        Me.gbEnum.Location = New System.Drawing.Point(10, 200)
        Me.gbEnum.Name = "gbEnum"
        Me.gbEnum.Size = New System.Drawing.Size(495, 57)
        Me.gbEnum.TabIndex = 14
        Me.gbEnum.TabStop = False
        Me.gbEnum.Text = "Enumerations"
        '
        'txtEnumSuffix
        '
        Me.txtEnumSuffix.BackColor = System.Drawing.Color.White
        Me.txtEnumSuffix.Location = New System.Drawing.Point(390, 15)
        Me.txtEnumSuffix.Name = "txtEnumSuffix"
        Me.txtEnumSuffix.Size = New System.Drawing.Size(90, 20)
        Me.txtEnumSuffix.TabIndex = 9
        '
        'txtEnumPrefix
        '
        Me.txtEnumPrefix.BackColor = System.Drawing.Color.White
        Me.txtEnumPrefix.Location = New System.Drawing.Point(235, 15)
        Me.txtEnumPrefix.Name = "txtEnumPrefix"
        Me.txtEnumPrefix.Size = New System.Drawing.Size(90, 20)
        Me.txtEnumPrefix.TabIndex = 8
        '
        'numEnumStart
        '
        Me.numEnumStart.BackColor = System.Drawing.Color.White
        Me.numEnumStart.Location = New System.Drawing.Point(120, 16)
        Me.numEnumStart.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numEnumStart.Name = "numEnumStart"
        Me.numEnumStart.Size = New System.Drawing.Size(50, 20)
        Me.numEnumStart.TabIndex = 7
        Me.numEnumStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblEnum3
        '
        Me.lblEnum3.AutoSize = True
        Me.lblEnum3.Location = New System.Drawing.Point(329, 18)
        Me.lblEnum3.Name = "lblEnum3"
        Me.lblEnum3.Size = New System.Drawing.Size(52, 13)
        Me.lblEnum3.TabIndex = 6
        Me.lblEnum3.Text = "and suffix"
        '
        'lblEnum2
        '
        Me.lblEnum2.AutoSize = True
        Me.lblEnum2.Location = New System.Drawing.Point(178, 18)
        Me.lblEnum2.Name = "lblEnum2"
        Me.lblEnum2.Size = New System.Drawing.Size(52, 13)
        Me.lblEnum2.TabIndex = 5
        Me.lblEnum2.Text = "use prefix"
        '
        'lblEnum1
        '
        Me.lblEnum1.AutoSize = True
        Me.lblEnum1.Location = New System.Drawing.Point(8, 18)
        Me.lblEnum1.Name = "lblEnum1"
        Me.lblEnum1.Size = New System.Drawing.Size(107, 13)
        Me.lblEnum1.TabIndex = 0
        Me.lblEnum1.Text = "Enumerate starting at"
        '
        'btnExtApply
        '
        Me.btnExtApply.Image = CType(resources.GetObject("btnExtApply.Image"), System.Drawing.Image)
        Me.btnExtApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExtApply.Location = New System.Drawing.Point(601, 155)
        Me.btnExtApply.Name = "btnExtApply"
        Me.btnExtApply.Size = New System.Drawing.Size(70, 23)
        Me.btnExtApply.TabIndex = 13
        Me.btnExtApply.Text = "Apply  "
        Me.btnExtApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnExtApply, "Modify the final file name list (this won't actually rename files yet)")
        Me.btnExtApply.UseVisualStyleBackColor = True
        '
        'btnPatternApply
        '
        Me.btnPatternApply.Image = CType(resources.GetObject("btnPatternApply.Image"), System.Drawing.Image)
        Me.btnPatternApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPatternApply.Location = New System.Drawing.Point(601, 95)
        Me.btnPatternApply.Name = "btnPatternApply"
        Me.btnPatternApply.Size = New System.Drawing.Size(70, 23)
        Me.btnPatternApply.TabIndex = 12
        Me.btnPatternApply.Text = "Apply  "
        Me.btnPatternApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnPatternApply, "Modify the final file name list (this won't actually rename files yet)")
        Me.btnPatternApply.UseVisualStyleBackColor = True
        '
        'btnChrApply
        '
        Me.btnChrApply.Image = CType(resources.GetObject("btnChrApply.Image"), System.Drawing.Image)
        Me.btnChrApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChrApply.Location = New System.Drawing.Point(601, 35)
        Me.btnChrApply.Name = "btnChrApply"
        Me.btnChrApply.Size = New System.Drawing.Size(70, 23)
        Me.btnChrApply.TabIndex = 11
        Me.btnChrApply.Text = "Apply  "
        Me.btnChrApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnChrApply, "Modify the final file name list (this won't actually rename files yet)")
        Me.btnChrApply.UseVisualStyleBackColor = True
        '
        'btnExtPreview
        '
        Me.btnExtPreview.Image = CType(resources.GetObject("btnExtPreview.Image"), System.Drawing.Image)
        Me.btnExtPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExtPreview.Location = New System.Drawing.Point(521, 155)
        Me.btnExtPreview.Name = "btnExtPreview"
        Me.btnExtPreview.Size = New System.Drawing.Size(70, 23)
        Me.btnExtPreview.TabIndex = 10
        Me.btnExtPreview.Text = "Preview"
        Me.btnExtPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnExtPreview, "Preview changes that this would make before applying them")
        Me.btnExtPreview.UseVisualStyleBackColor = True
        '
        'btnPatternPreview
        '
        Me.btnPatternPreview.Image = CType(resources.GetObject("btnPatternPreview.Image"), System.Drawing.Image)
        Me.btnPatternPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPatternPreview.Location = New System.Drawing.Point(521, 95)
        Me.btnPatternPreview.Name = "btnPatternPreview"
        Me.btnPatternPreview.Size = New System.Drawing.Size(70, 23)
        Me.btnPatternPreview.TabIndex = 9
        Me.btnPatternPreview.Text = "Preview"
        Me.btnPatternPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnPatternPreview, "Preview changes that this would make before applying them")
        Me.btnPatternPreview.UseVisualStyleBackColor = True
        '
        'btnChrPreview
        '
        Me.btnChrPreview.Image = CType(resources.GetObject("btnChrPreview.Image"), System.Drawing.Image)
        Me.btnChrPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChrPreview.Location = New System.Drawing.Point(521, 35)
        Me.btnChrPreview.Name = "btnChrPreview"
        Me.btnChrPreview.Size = New System.Drawing.Size(70, 23)
        Me.btnChrPreview.TabIndex = 8
        Me.btnChrPreview.Text = "Preview"
        Me.btnChrPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.btnChrPreview, "Preview changes that this would make before applying them")
        Me.btnChrPreview.UseVisualStyleBackColor = True
        '
        'gbExt
        '
        Me.gbExt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbExt.Controls.Add(Me.txtExtTo)
        Me.gbExt.Controls.Add(Me.lblExt4)
        Me.gbExt.Controls.Add(Me.txtExtFrom)
        Me.gbExt.Controls.Add(Me.lblExt3)
        Me.gbExt.Controls.Add(Me.lblExt2)
        Me.gbExt.Controls.Add(Me.lblExt1)
        Me.gbExt.Location = New System.Drawing.Point(10, 140)
        Me.gbExt.Name = "gbExt"
        Me.gbExt.Size = New System.Drawing.Size(495, 45)
        Me.gbExt.TabIndex = 7
        Me.gbExt.TabStop = False
        Me.gbExt.Text = "Extensions"
        '
        'txtExtTo
        '
        Me.txtExtTo.BackColor = System.Drawing.Color.White
        Me.txtExtTo.Location = New System.Drawing.Point(306, 15)
        Me.txtExtTo.Name = "txtExtTo"
        Me.txtExtTo.Size = New System.Drawing.Size(53, 20)
        Me.txtExtTo.TabIndex = 6
        '
        'lblExt4
        '
        Me.lblExt4.AutoSize = True
        Me.lblExt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExt4.Location = New System.Drawing.Point(291, 9)
        Me.lblExt4.Name = "lblExt4"
        Me.lblExt4.Size = New System.Drawing.Size(19, 25)
        Me.lblExt4.TabIndex = 8
        Me.lblExt4.Text = "."
        '
        'txtExtFrom
        '
        Me.txtExtFrom.BackColor = System.Drawing.Color.White
        Me.txtExtFrom.Location = New System.Drawing.Point(140, 15)
        Me.txtExtFrom.Name = "txtExtFrom"
        Me.txtExtFrom.Size = New System.Drawing.Size(53, 20)
        Me.txtExtFrom.TabIndex = 4
        '
        'lblExt3
        '
        Me.lblExt3.AutoSize = True
        Me.lblExt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExt3.Location = New System.Drawing.Point(125, 9)
        Me.lblExt3.Name = "lblExt3"
        Me.lblExt3.Size = New System.Drawing.Size(19, 25)
        Me.lblExt3.TabIndex = 7
        Me.lblExt3.Text = "."
        '
        'lblExt2
        '
        Me.lblExt2.AutoSize = True
        Me.lblExt2.Location = New System.Drawing.Point(211, 18)
        Me.lblExt2.Name = "lblExt2"
        Me.lblExt2.Size = New System.Drawing.Size(74, 13)
        Me.lblExt2.TabIndex = 5
        Me.lblExt2.Text = "with extension"
        '
        'lblExt1
        '
        Me.lblExt1.AutoSize = True
        Me.lblExt1.Location = New System.Drawing.Point(8, 18)
        Me.lblExt1.Name = "lblExt1"
        Me.lblExt1.Size = New System.Drawing.Size(111, 13)
        Me.lblExt1.TabIndex = 0
        Me.lblExt1.Text = "Replace file extension"
        '
        'gbPattern
        '
        Me.gbPattern.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbPattern.Controls.Add(Me.txtPatternTo)
        Me.gbPattern.Controls.Add(Me.lblPattern2)
        Me.gbPattern.Controls.Add(Me.txtPatternFrom)
        Me.gbPattern.Controls.Add(Me.lblPattern1)
        Me.gbPattern.Location = New System.Drawing.Point(10, 80)
        Me.gbPattern.Name = "gbPattern"
        Me.gbPattern.Size = New System.Drawing.Size(495, 45)
        Me.gbPattern.TabIndex = 6
        Me.gbPattern.TabStop = False
        Me.gbPattern.Text = "Patterns"
        '
        'txtPatternTo
        '
        Me.txtPatternTo.BackColor = System.Drawing.Color.White
        Me.txtPatternTo.Location = New System.Drawing.Point(355, 15)
        Me.txtPatternTo.Name = "txtPatternTo"
        Me.txtPatternTo.Size = New System.Drawing.Size(125, 20)
        Me.txtPatternTo.TabIndex = 6
        '
        'lblPattern2
        '
        Me.lblPattern2.AutoSize = True
        Me.lblPattern2.Location = New System.Drawing.Point(247, 18)
        Me.lblPattern2.Name = "lblPattern2"
        Me.lblPattern2.Size = New System.Drawing.Size(99, 13)
        Me.lblPattern2.TabIndex = 5
        Me.lblPattern2.Text = "characters with text"
        '
        'txtPatternFrom
        '
        Me.txtPatternFrom.BackColor = System.Drawing.Color.White
        Me.txtPatternFrom.Location = New System.Drawing.Point(115, 15)
        Me.txtPatternFrom.Name = "txtPatternFrom"
        Me.txtPatternFrom.Size = New System.Drawing.Size(125, 20)
        Me.txtPatternFrom.TabIndex = 4
        '
        'lblPattern1
        '
        Me.lblPattern1.AutoSize = True
        Me.lblPattern1.Location = New System.Drawing.Point(8, 18)
        Me.lblPattern1.Name = "lblPattern1"
        Me.lblPattern1.Size = New System.Drawing.Size(103, 13)
        Me.lblPattern1.TabIndex = 0
        Me.lblPattern1.Text = "Replace text pattern"
        '
        'gbChr
        '
        Me.gbChr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gbChr.Controls.Add(Me.numCharsN)
        Me.gbChr.Controls.Add(Me.txtCharsToUse)
        Me.gbChr.Controls.Add(Me.lblChars2)
        Me.gbChr.Controls.Add(Me.rbCharsLast)
        Me.gbChr.Controls.Add(Me.lblChars1)
        Me.gbChr.Controls.Add(Me.rbCharsFirst)
        Me.gbChr.Location = New System.Drawing.Point(10, 20)
        Me.gbChr.Name = "gbChr"
        Me.gbChr.Size = New System.Drawing.Size(495, 45)
        Me.gbChr.TabIndex = 2
        Me.gbChr.TabStop = False
        Me.gbChr.Text = "Characters"
        '
        'numCharsN
        '
        Me.numCharsN.BackColor = System.Drawing.Color.White
        Me.numCharsN.Location = New System.Drawing.Point(120, 15)
        Me.numCharsN.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.numCharsN.Name = "numCharsN"
        Me.numCharsN.Size = New System.Drawing.Size(50, 20)
        Me.numCharsN.TabIndex = 8
        Me.numCharsN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtCharsToUse
        '
        Me.txtCharsToUse.BackColor = System.Drawing.Color.White
        Me.txtCharsToUse.Location = New System.Drawing.Point(275, 15)
        Me.txtCharsToUse.Name = "txtCharsToUse"
        Me.txtCharsToUse.Size = New System.Drawing.Size(205, 20)
        Me.txtCharsToUse.TabIndex = 5
        '
        'lblChars2
        '
        Me.lblChars2.AutoSize = True
        Me.lblChars2.Location = New System.Drawing.Point(172, 18)
        Me.lblChars2.Name = "lblChars2"
        Me.lblChars2.Size = New System.Drawing.Size(99, 13)
        Me.lblChars2.TabIndex = 4
        Me.lblChars2.Text = "characters with text"
        '
        'rbCharsLast
        '
        Me.rbCharsLast.AutoSize = True
        Me.rbCharsLast.Location = New System.Drawing.Point(79, 24)
        Me.rbCharsLast.Name = "rbCharsLast"
        Me.rbCharsLast.Size = New System.Drawing.Size(41, 17)
        Me.rbCharsLast.TabIndex = 2
        Me.rbCharsLast.Text = "last"
        Me.rbCharsLast.UseVisualStyleBackColor = True
        '
        'lblChars1
        '
        Me.lblChars1.AutoSize = True
        Me.lblChars1.Location = New System.Drawing.Point(8, 18)
        Me.lblChars1.Name = "lblChars1"
        Me.lblChars1.Size = New System.Drawing.Size(65, 13)
        Me.lblChars1.TabIndex = 0
        Me.lblChars1.Text = "Replace the"
        '
        'rbCharsFirst
        '
        Me.rbCharsFirst.AutoSize = True
        Me.rbCharsFirst.Checked = True
        Me.rbCharsFirst.Location = New System.Drawing.Point(79, 9)
        Me.rbCharsFirst.Name = "rbCharsFirst"
        Me.rbCharsFirst.Size = New System.Drawing.Size(41, 17)
        Me.rbCharsFirst.TabIndex = 1
        Me.rbCharsFirst.TabStop = True
        Me.rbCharsFirst.Text = "first"
        Me.rbCharsFirst.UseVisualStyleBackColor = True
        '
        'gbPreview
        '
        Me.gbPreview.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel.SetColumnSpan(Me.gbPreview, 2)
        Me.gbPreview.Controls.Add(Me.lvPreview)
        Me.gbPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbPreview.Location = New System.Drawing.Point(3, 354)
        Me.gbPreview.Name = "gbPreview"
        Me.gbPreview.Padding = New System.Windows.Forms.Padding(10, 2, 10, 10)
        Me.gbPreview.Size = New System.Drawing.Size(882, 192)
        Me.gbPreview.TabIndex = 1
        Me.gbPreview.TabStop = False
        Me.gbPreview.Text = "File name preview:"
        '
        'lvPreview
        '
        Me.lvPreview.AllowColumnReorder = True
        Me.lvPreview.AllowDrop = True
        Me.lvPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lvPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPrev_Icon, Me.colPrev_FilePath, Me.colPrev_FileName})
        Me.lvPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPreview.FullRowSelect = True
        Me.lvPreview.GridLines = True
        Me.lvPreview.HideSelection = False
        Me.lvPreview.LargeImageList = Me.ImageList
        Me.lvPreview.Location = New System.Drawing.Point(10, 15)
        Me.lvPreview.Name = "lvPreview"
        Me.lvPreview.Size = New System.Drawing.Size(862, 167)
        Me.lvPreview.SmallImageList = Me.ImageList
        Me.lvPreview.TabIndex = 2
        Me.lvPreview.UseCompatibleStateImageBehavior = False
        Me.lvPreview.View = System.Windows.Forms.View.Details
        '
        'colPrev_Icon
        '
        Me.colPrev_Icon.Text = ""
        Me.colPrev_Icon.Width = 25
        '
        'colPrev_FilePath
        '
        Me.colPrev_FilePath.Text = "File Path"
        Me.colPrev_FilePath.Width = 226
        '
        'colPrev_FileName
        '
        Me.colPrev_FileName.Text = "File Name PREVIEW"
        Me.colPrev_FileName.Width = 180
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Flag_redHS.png")
        Me.ImageList.Images.SetKeyName(1, "Flag_blueHS.png")
        Me.ImageList.Images.SetKeyName(2, "Flag_greenHS.png")
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 2
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 697.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.Controls.Add(Me.lvHidden, 0, 3)
        Me.TableLayoutPanel.Controls.Add(Me.gbEdit, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.gbPreview, 0, 1)
        Me.TableLayoutPanel.Controls.Add(Me.GroupBox3, 0, 2)
        Me.TableLayoutPanel.Controls.Add(Me.gbControls, 1, 0)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 4
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 351.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(888, 748)
        Me.TableLayoutPanel.TabIndex = 2
        '
        'lvHidden
        '
        Me.lvHidden.AllowColumnReorder = True
        Me.lvHidden.AllowDrop = True
        Me.lvHidden.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lvHidden.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PrevIcon, Me.Prev, Me.FinalIcon, Me.Final, Me.MainForm})
        Me.TableLayoutPanel.SetColumnSpan(Me.lvHidden, 2)
        Me.lvHidden.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvHidden.FullRowSelect = True
        Me.lvHidden.GridLines = True
        Me.lvHidden.HideSelection = False
        Me.lvHidden.LargeImageList = Me.ImageList
        Me.lvHidden.Location = New System.Drawing.Point(3, 750)
        Me.lvHidden.Name = "lvHidden"
        Me.lvHidden.Size = New System.Drawing.Size(882, 1)
        Me.lvHidden.SmallImageList = Me.ImageList
        Me.lvHidden.TabIndex = 4
        Me.lvHidden.UseCompatibleStateImageBehavior = False
        Me.lvHidden.View = System.Windows.Forms.View.Details
        '
        'PrevIcon
        '
        Me.PrevIcon.Text = "Revert Preview Icon"
        Me.PrevIcon.Width = 30
        '
        'Prev
        '
        Me.Prev.Text = "Revert Preview"
        Me.Prev.Width = 280
        '
        'FinalIcon
        '
        Me.FinalIcon.Text = "Revert Final Icon"
        Me.FinalIcon.Width = 30
        '
        'Final
        '
        Me.Final.Text = "Revert Final"
        Me.Final.Width = 280
        '
        'MainForm
        '
        Me.MainForm.Text = "Main Form File Names"
        Me.MainForm.Width = 280
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel.SetColumnSpan(Me.GroupBox3, 2)
        Me.GroupBox3.Controls.Add(Me.lvFinal)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 552)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(10, 2, 10, 10)
        Me.GroupBox3.Size = New System.Drawing.Size(882, 192)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Final file names to be saved"
        '
        'lvFinal
        '
        Me.lvFinal.AllowColumnReorder = True
        Me.lvFinal.AllowDrop = True
        Me.lvFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lvFinal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colFinal_Icon, Me.colFinal_FilePath, Me.colFinal_FileName})
        Me.lvFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFinal.FullRowSelect = True
        Me.lvFinal.GridLines = True
        Me.lvFinal.HideSelection = False
        Me.lvFinal.LargeImageList = Me.ImageList
        Me.lvFinal.Location = New System.Drawing.Point(10, 15)
        Me.lvFinal.Name = "lvFinal"
        Me.lvFinal.Size = New System.Drawing.Size(862, 167)
        Me.lvFinal.SmallImageList = Me.ImageList
        Me.lvFinal.TabIndex = 3
        Me.lvFinal.UseCompatibleStateImageBehavior = False
        Me.lvFinal.View = System.Windows.Forms.View.Details
        '
        'colFinal_Icon
        '
        Me.colFinal_Icon.Text = ""
        Me.colFinal_Icon.Width = 25
        '
        'colFinal_FilePath
        '
        Me.colFinal_FilePath.Text = "File Path"
        Me.colFinal_FilePath.Width = 226
        '
        'colFinal_FileName
        '
        Me.colFinal_FileName.Text = "File Name TO BE SAVED"
        Me.colFinal_FileName.Width = 180
        '
        'gbControls
        '
        Me.gbControls.BackColor = System.Drawing.Color.White
        Me.gbControls.Controls.Add(Me.btnUndoFinal)
        Me.gbControls.Controls.Add(Me.btnCopyFinalToPreview)
        Me.gbControls.Controls.Add(Me.btnUndoPreview)
        Me.gbControls.Controls.Add(Me.btnRenameFiles)
        Me.gbControls.Controls.Add(Me.btnCancel)
        Me.gbControls.Location = New System.Drawing.Point(700, 3)
        Me.gbControls.Name = "gbControls"
        Me.gbControls.Size = New System.Drawing.Size(185, 257)
        Me.gbControls.TabIndex = 3
        Me.gbControls.TabStop = False
        Me.gbControls.Text = "Editing functions:"
        '
        'btnUndoFinal
        '
        Me.btnUndoFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUndoFinal.Image = CType(resources.GetObject("btnUndoFinal.Image"), System.Drawing.Image)
        Me.btnUndoFinal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUndoFinal.Location = New System.Drawing.Point(20, 160)
        Me.btnUndoFinal.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnUndoFinal.Name = "btnUndoFinal"
        Me.btnUndoFinal.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnUndoFinal.Size = New System.Drawing.Size(145, 32)
        Me.btnUndoFinal.TabIndex = 18
        Me.btnUndoFinal.Text = "    Undo Last Apply"
        Me.ToolTip.SetToolTip(Me.btnUndoFinal, "Undo the last applied change that you did")
        Me.btnUndoFinal.UseVisualStyleBackColor = True
        '
        'btnCopyFinalToPreview
        '
        Me.btnCopyFinalToPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopyFinalToPreview.Image = CType(resources.GetObject("btnCopyFinalToPreview.Image"), System.Drawing.Image)
        Me.btnCopyFinalToPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopyFinalToPreview.Location = New System.Drawing.Point(20, 70)
        Me.btnCopyFinalToPreview.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnCopyFinalToPreview.Name = "btnCopyFinalToPreview"
        Me.btnCopyFinalToPreview.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnCopyFinalToPreview.Size = New System.Drawing.Size(145, 32)
        Me.btnCopyFinalToPreview.TabIndex = 17
        Me.btnCopyFinalToPreview.Text = "    Copy Final To Preview"
        Me.ToolTip.SetToolTip(Me.btnCopyFinalToPreview, "Undo the last preview that you did")
        Me.btnCopyFinalToPreview.UseVisualStyleBackColor = True
        '
        'btnUndoPreview
        '
        Me.btnUndoPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUndoPreview.Image = CType(resources.GetObject("btnUndoPreview.Image"), System.Drawing.Image)
        Me.btnUndoPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUndoPreview.Location = New System.Drawing.Point(20, 115)
        Me.btnUndoPreview.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnUndoPreview.Name = "btnUndoPreview"
        Me.btnUndoPreview.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnUndoPreview.Size = New System.Drawing.Size(145, 32)
        Me.btnUndoPreview.TabIndex = 16
        Me.btnUndoPreview.Text = "    Undo Last Preview"
        Me.ToolTip.SetToolTip(Me.btnUndoPreview, "Undo the last preview change that you did")
        Me.btnUndoPreview.UseVisualStyleBackColor = True
        '
        'btnRenameFiles
        '
        Me.btnRenameFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRenameFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRenameFiles.Image = CType(resources.GetObject("btnRenameFiles.Image"), System.Drawing.Image)
        Me.btnRenameFiles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRenameFiles.Location = New System.Drawing.Point(20, 25)
        Me.btnRenameFiles.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnRenameFiles.Name = "btnRenameFiles"
        Me.btnRenameFiles.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnRenameFiles.Size = New System.Drawing.Size(145, 32)
        Me.btnRenameFiles.TabIndex = 14
        Me.btnRenameFiles.Text = "   Rename Files!"
        Me.ToolTip.SetToolTip(Me.btnRenameFiles, "Rename all files exactly as shown in the final list view")
        Me.btnRenameFiles.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(20, 205)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.btnCancel.Size = New System.Drawing.Size(145, 32)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "    Close Window"
        Me.ToolTip.SetToolTip(Me.btnCancel, "Close the file name management window - any unsaved changes will be lost")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkPreserveFilename
        '
        Me.chkPreserveFilename.AutoSize = True
        Me.chkPreserveFilename.Checked = True
        Me.chkPreserveFilename.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPreserveFilename.Location = New System.Drawing.Point(11, 36)
        Me.chkPreserveFilename.Name = "chkPreserveFilename"
        Me.chkPreserveFilename.Size = New System.Drawing.Size(153, 17)
        Me.chkPreserveFilename.TabIndex = 10
        Me.chkPreserveFilename.Text = "Enum with original filename"
        Me.ToolTip.SetToolTip(Me.chkPreserveFilename, "Put the enumeration before the existing filename without changing it.")
        Me.chkPreserveFilename.UseVisualStyleBackColor = True
        '
        'frmFilenameMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 768)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFilenameMaint"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "File Name Management"
        Me.gbEdit.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numRandomLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEnum.ResumeLayout(False)
        Me.gbEnum.PerformLayout()
        CType(Me.numEnumStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExt.ResumeLayout(False)
        Me.gbExt.PerformLayout()
        Me.gbPattern.ResumeLayout(False)
        Me.gbPattern.PerformLayout()
        Me.gbChr.ResumeLayout(False)
        Me.gbChr.PerformLayout()
        CType(Me.numCharsN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPreview.ResumeLayout(False)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.gbControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbEdit As System.Windows.Forms.GroupBox
    Friend WithEvents gbPreview As System.Windows.Forms.GroupBox
    Friend WithEvents gbChr As System.Windows.Forms.GroupBox
    Friend WithEvents txtCharsToUse As System.Windows.Forms.TextBox
    Friend WithEvents lblChars2 As System.Windows.Forms.Label
    Friend WithEvents rbCharsLast As System.Windows.Forms.RadioButton
    Friend WithEvents lblChars1 As System.Windows.Forms.Label
    Friend WithEvents rbCharsFirst As System.Windows.Forms.RadioButton
    Friend WithEvents gbPattern As System.Windows.Forms.GroupBox
    Friend WithEvents txtPatternTo As System.Windows.Forms.TextBox
    Friend WithEvents lblPattern2 As System.Windows.Forms.Label
    Friend WithEvents txtPatternFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblPattern1 As System.Windows.Forms.Label
    Friend WithEvents gbExt As System.Windows.Forms.GroupBox
    Friend WithEvents lblExt2 As System.Windows.Forms.Label
    Friend WithEvents txtExtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblExt1 As System.Windows.Forms.Label
    Friend WithEvents btnChrPreview As System.Windows.Forms.Button
    Friend WithEvents txtExtTo As System.Windows.Forms.TextBox
    Friend WithEvents lblExt4 As System.Windows.Forms.Label
    Friend WithEvents lblExt3 As System.Windows.Forms.Label
    Friend WithEvents btnExtApply As System.Windows.Forms.Button
    Friend WithEvents btnPatternApply As System.Windows.Forms.Button
    Friend WithEvents btnChrApply As System.Windows.Forms.Button
    Friend WithEvents btnExtPreview As System.Windows.Forms.Button
    Friend WithEvents btnPatternPreview As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lvPreview As System.Windows.Forms.ListView
    Friend WithEvents colPrev_Icon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPrev_FilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPrev_FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvFinal As System.Windows.Forms.ListView
    Friend WithEvents colFinal_Icon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFinal_FilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFinal_FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents btnRenameFiles As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbControls As System.Windows.Forms.GroupBox
    Friend WithEvents btnUndoPreview As System.Windows.Forms.Button
    Friend WithEvents btnCopyFinalToPreview As System.Windows.Forms.Button
    Friend WithEvents lvHidden As System.Windows.Forms.ListView
    Friend WithEvents Prev As System.Windows.Forms.ColumnHeader
    Friend WithEvents Final As System.Windows.Forms.ColumnHeader
    Friend WithEvents MainForm As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUndoFinal As System.Windows.Forms.Button
    Friend WithEvents PrevIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents FinalIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEnumApply As System.Windows.Forms.Button
    Friend WithEvents btnEnumPreview As System.Windows.Forms.Button
    Friend WithEvents gbEnum As System.Windows.Forms.GroupBox
    Friend WithEvents txtEnumSuffix As System.Windows.Forms.TextBox
    Friend WithEvents txtEnumPrefix As System.Windows.Forms.TextBox
    Friend WithEvents numEnumStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnum3 As System.Windows.Forms.Label
    Friend WithEvents lblEnum2 As System.Windows.Forms.Label
    Friend WithEvents lblEnum1 As System.Windows.Forms.Label
    Friend WithEvents numCharsN As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRandApply As System.Windows.Forms.Button
    Friend WithEvents btnRandPreview As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRand2 As System.Windows.Forms.Label
    Friend WithEvents numRandomLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRand1 As System.Windows.Forms.Label
    Friend WithEvents chkPreserveFilename As System.Windows.Forms.CheckBox
End Class
