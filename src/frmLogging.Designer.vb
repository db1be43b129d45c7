<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogging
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogging))
        Me.gbLog = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.rtbLog = New System.Windows.Forms.RichTextBox
        Me.gbControls = New System.Windows.Forms.GroupBox
        Me.btnClearLog = New System.Windows.Forms.Button
        Me.chkAutoScrollToNewEvents = New System.Windows.Forms.CheckBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbLog.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLog
        '
        Me.gbLog.BackColor = System.Drawing.Color.White
        Me.gbLog.Controls.Add(Me.TableLayoutPanel1)
        Me.gbLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbLog.Location = New System.Drawing.Point(5, 5)
        Me.gbLog.Name = "gbLog"
        Me.gbLog.Padding = New System.Windows.Forms.Padding(10, 3, 10, 10)
        Me.gbLog.Size = New System.Drawing.Size(392, 510)
        Me.gbLog.TabIndex = 0
        Me.gbLog.TabStop = False
        Me.gbLog.Text = "Check5 File Event Logging For Monitored Folders:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.rtbLog, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gbControls, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(372, 484)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'rtbLog
        '
        Me.rtbLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rtbLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtbLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbLog.Location = New System.Drawing.Point(3, 39)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.Size = New System.Drawing.Size(366, 442)
        Me.rtbLog.TabIndex = 1
        Me.rtbLog.Text = ""
        '
        'gbControls
        '
        Me.gbControls.Controls.Add(Me.btnClearLog)
        Me.gbControls.Controls.Add(Me.chkAutoScrollToNewEvents)
        Me.gbControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbControls.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbControls.Location = New System.Drawing.Point(3, 3)
        Me.gbControls.Name = "gbControls"
        Me.gbControls.Size = New System.Drawing.Size(366, 30)
        Me.gbControls.TabIndex = 2
        Me.gbControls.TabStop = False
        '
        'btnClearLog
        '
        Me.btnClearLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearLog.Location = New System.Drawing.Point(9, 5)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 23)
        Me.btnClearLog.TabIndex = 3
        Me.btnClearLog.Text = "Clear log"
        Me.ToolTip.SetToolTip(Me.btnClearLog, "Permanently clear all log entires")
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'chkAutoScrollToNewEvents
        '
        Me.chkAutoScrollToNewEvents.AutoSize = True
        Me.chkAutoScrollToNewEvents.Checked = True
        Me.chkAutoScrollToNewEvents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoScrollToNewEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoScrollToNewEvents.Location = New System.Drawing.Point(108, 9)
        Me.chkAutoScrollToNewEvents.Name = "chkAutoScrollToNewEvents"
        Me.chkAutoScrollToNewEvents.Size = New System.Drawing.Size(145, 17)
        Me.chkAutoScrollToNewEvents.TabIndex = 2
        Me.chkAutoScrollToNewEvents.Text = "Auto scroll to new events"
        Me.ToolTip.SetToolTip(Me.chkAutoScrollToNewEvents, "Automatically scroll to the most recent event in the list")
        Me.chkAutoScrollToNewEvents.UseVisualStyleBackColor = True
        '
        'frmLogging
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 520)
        Me.Controls.Add(Me.gbLog)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogging"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "File Event Logging"
        Me.gbLog.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbControls.ResumeLayout(False)
        Me.gbControls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbLog As System.Windows.Forms.GroupBox
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkAutoScrollToNewEvents As System.Windows.Forms.CheckBox
    Friend WithEvents gbControls As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
