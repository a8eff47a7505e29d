<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogViewer))
        Me.gridLog = New System.Windows.Forms.DataGridView()
        Me.lblLogWindow = New System.Windows.Forms.Label()
        Me.btnSaveLog = New System.Windows.Forms.Button()
        Me.btnClearLog = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SaveLog = New System.Windows.Forms.SaveFileDialog()
        CType(Me.gridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridLog
        '
        Me.gridLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridLog.Location = New System.Drawing.Point(12, 30)
        Me.gridLog.Name = "gridLog"
        Me.gridLog.Size = New System.Drawing.Size(503, 252)
        Me.gridLog.TabIndex = 0
        '
        'lblLogWindow
        '
        Me.lblLogWindow.AutoSize = True
        Me.lblLogWindow.Location = New System.Drawing.Point(13, 11)
        Me.lblLogWindow.Name = "lblLogWindow"
        Me.lblLogWindow.Size = New System.Drawing.Size(85, 13)
        Me.lblLogWindow.TabIndex = 1
        Me.lblLogWindow.Text = "Current Run Log"
        '
        'btnSaveLog
        '
        Me.btnSaveLog.AccessibleDescription = resources.GetString("btnSaveLog.AccessibleDescription")
        Me.btnSaveLog.Location = New System.Drawing.Point(440, 288)
        Me.btnSaveLog.Name = "btnSaveLog"
        Me.btnSaveLog.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveLog.TabIndex = 2
        Me.btnSaveLog.Text = "&Save Log"
        Me.btnSaveLog.UseVisualStyleBackColor = True
        '
        'btnClearLog
        '
        Me.btnClearLog.Location = New System.Drawing.Point(359, 288)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 23)
        Me.btnClearLog.TabIndex = 3
        Me.btnClearLog.Text = "Clear &Log"
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(278, 287)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'SaveLog
        '
        Me.SaveLog.FileName = "Outputlog.xml"
        Me.SaveLog.Filter = "Xml File | *.xml"
        Me.SaveLog.InitialDirectory = "Desktop"
        '
        'frmLogViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 328)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnClearLog)
        Me.Controls.Add(Me.btnSaveLog)
        Me.Controls.Add(Me.lblLogWindow)
        Me.Controls.Add(Me.gridLog)
        Me.Name = "frmLogViewer"
        Me.Text = "frmLogViewer"
        CType(Me.gridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridLog As System.Windows.Forms.DataGridView
    Friend WithEvents lblLogWindow As System.Windows.Forms.Label
    Friend WithEvents btnSaveLog As System.Windows.Forms.Button
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents SaveLog As System.Windows.Forms.SaveFileDialog
End Class
