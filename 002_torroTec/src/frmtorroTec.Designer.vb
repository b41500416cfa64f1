Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmtorroTec
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				Form_Terminate()
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents btnLoadINI As System.Windows.Forms.Button
	Public WithEvents btnClose As System.Windows.Forms.Button
	Public WithEvents btnStartStopSvc As System.Windows.Forms.Button
	Public WithEvents btnReport As System.Windows.Forms.Button
	Public WithEvents btnReinstall As System.Windows.Forms.Button
	Public WithEvents btnCleanWinsock As System.Windows.Forms.Button
	Public WithEvents btnClear As System.Windows.Forms.Button
	Public WithEvents btnRegLSP As System.Windows.Forms.Button
	Public WithEvents ctrlInet As AxInetCtlsObjects.AxInet
	Public WithEvents btnLSP As System.Windows.Forms.Button
	Public WithEvents btnVersions As System.Windows.Forms.Button
	Public WithEvents btnRemovedll As System.Windows.Forms.Button
	Public WithEvents btnCheckdll As System.Windows.Forms.Button
	Public WithEvents btnService As System.Windows.Forms.Button
	Public WithEvents btnOpenClosedll As System.Windows.Forms.Button
	Public WithEvents lstResults As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtorroTec))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnLoadINI = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnStartStopSvc = New System.Windows.Forms.Button
        Me.btnReport = New System.Windows.Forms.Button
        Me.btnReinstall = New System.Windows.Forms.Button
        Me.btnCleanWinsock = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnRegLSP = New System.Windows.Forms.Button
        Me.ctrlInet = New AxInetCtlsObjects.AxInet
        Me.btnLSP = New System.Windows.Forms.Button
        Me.btnVersions = New System.Windows.Forms.Button
        Me.btnRemovedll = New System.Windows.Forms.Button
        Me.btnCheckdll = New System.Windows.Forms.Button
        Me.btnService = New System.Windows.Forms.Button
        Me.btnOpenClosedll = New System.Windows.Forms.Button
        Me.lstResults = New System.Windows.Forms.ListBox
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.btnRegLSP64 = New System.Windows.Forms.Button
        CType(Me.ctrlInet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLoadINI
        '
        Me.btnLoadINI.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadINI.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLoadINI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLoadINI.Location = New System.Drawing.Point(240, 90)
        Me.btnLoadINI.Name = "btnLoadINI"
        Me.btnLoadINI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLoadINI.Size = New System.Drawing.Size(102, 32)
        Me.btnLoadINI.TabIndex = 14
        Me.btnLoadINI.Text = "Load INI"
        Me.btnLoadINI.UseVisualStyleBackColor = false
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(239, 560)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(101, 31)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = false
        '
        'btnStartStopSvc
        '
        Me.btnStartStopSvc.BackColor = System.Drawing.SystemColors.Control
        Me.btnStartStopSvc.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStartStopSvc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStartStopSvc.Location = New System.Drawing.Point(460, 90)
        Me.btnStartStopSvc.Name = "btnStartStopSvc"
        Me.btnStartStopSvc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStartStopSvc.Size = New System.Drawing.Size(102, 32)
        Me.btnStartStopSvc.TabIndex = 12
        Me.btnStartStopSvc.Text = "Start svc"
        Me.btnStartStopSvc.UseVisualStyleBackColor = false
        '
        'btnReport
        '
        Me.btnReport.BackColor = System.Drawing.SystemColors.Control
        Me.btnReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReport.Location = New System.Drawing.Point(130, 90)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReport.Size = New System.Drawing.Size(102, 32)
        Me.btnReport.TabIndex = 11
        Me.btnReport.Text = "Report"
        Me.btnReport.UseVisualStyleBackColor = false
        '
        'btnReinstall
        '
        Me.btnReinstall.BackColor = System.Drawing.SystemColors.Control
        Me.btnReinstall.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnReinstall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReinstall.Location = New System.Drawing.Point(348, 90)
        Me.btnReinstall.Name = "btnReinstall"
        Me.btnReinstall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReinstall.Size = New System.Drawing.Size(102, 32)
        Me.btnReinstall.TabIndex = 10
        Me.btnReinstall.Text = "Reinstall"
        Me.btnReinstall.UseVisualStyleBackColor = false
        '
        'btnCleanWinsock
        '
        Me.btnCleanWinsock.BackColor = System.Drawing.SystemColors.Control
        Me.btnCleanWinsock.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCleanWinsock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCleanWinsock.Location = New System.Drawing.Point(460, 52)
        Me.btnCleanWinsock.Name = "btnCleanWinsock"
        Me.btnCleanWinsock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCleanWinsock.Size = New System.Drawing.Size(102, 32)
        Me.btnCleanWinsock.TabIndex = 9
        Me.btnCleanWinsock.Text = "Reset Winsock"
        Me.btnCleanWinsock.UseVisualStyleBackColor = false
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClear.Location = New System.Drawing.Point(20, 90)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClear.Size = New System.Drawing.Size(102, 32)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = false
        '
        'btnRegLSP
        '
        Me.btnRegLSP.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegLSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRegLSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegLSP.Location = New System.Drawing.Point(130, 50)
        Me.btnRegLSP.Name = "btnRegLSP"
        Me.btnRegLSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRegLSP.Size = New System.Drawing.Size(102, 32)
        Me.btnRegLSP.TabIndex = 7
        Me.btnRegLSP.Text = "Unreg LSP"
        Me.btnRegLSP.UseVisualStyleBackColor = False
        '
        'ctrlInet
        '
        Me.ctrlInet.Enabled = True
        Me.ctrlInet.Location = New System.Drawing.Point(490, 80)
        Me.ctrlInet.Name = "ctrlInet"
        Me.ctrlInet.OcxState = CType(resources.GetObject("ctrlInet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ctrlInet.Size = New System.Drawing.Size(47, 47)
        Me.ctrlInet.TabIndex = 16
        '
        'btnLSP
        '
        Me.btnLSP.BackColor = System.Drawing.SystemColors.Control
        Me.btnLSP.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLSP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLSP.Location = New System.Drawing.Point(20, 50)
        Me.btnLSP.Name = "btnLSP"
        Me.btnLSP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLSP.Size = New System.Drawing.Size(102, 32)
        Me.btnLSP.TabIndex = 6
        Me.btnLSP.Text = "List LSPs"
        Me.btnLSP.UseVisualStyleBackColor = false
        '
        'btnVersions
        '
        Me.btnVersions.BackColor = System.Drawing.SystemColors.Control
        Me.btnVersions.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnVersions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnVersions.Location = New System.Drawing.Point(460, 10)
        Me.btnVersions.Name = "btnVersions"
        Me.btnVersions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnVersions.Size = New System.Drawing.Size(102, 32)
        Me.btnVersions.TabIndex = 5
        Me.btnVersions.Text = "Versions"
        Me.btnVersions.UseVisualStyleBackColor = false
        '
        'btnRemovedll
        '
        Me.btnRemovedll.BackColor = System.Drawing.SystemColors.Control
        Me.btnRemovedll.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRemovedll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRemovedll.Location = New System.Drawing.Point(350, 10)
        Me.btnRemovedll.Name = "btnRemovedll"
        Me.btnRemovedll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRemovedll.Size = New System.Drawing.Size(102, 32)
        Me.btnRemovedll.TabIndex = 4
        Me.btnRemovedll.Text = "Remove dll"
        Me.btnRemovedll.UseVisualStyleBackColor = false
        '
        'btnCheckdll
        '
        Me.btnCheckdll.BackColor = System.Drawing.SystemColors.Control
        Me.btnCheckdll.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCheckdll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheckdll.Location = New System.Drawing.Point(20, 10)
        Me.btnCheckdll.Name = "btnCheckdll"
        Me.btnCheckdll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCheckdll.Size = New System.Drawing.Size(102, 32)
        Me.btnCheckdll.TabIndex = 3
        Me.btnCheckdll.Text = "Check dll"
        Me.btnCheckdll.UseVisualStyleBackColor = false
        '
        'btnService
        '
        Me.btnService.BackColor = System.Drawing.SystemColors.Control
        Me.btnService.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnService.Location = New System.Drawing.Point(130, 10)
        Me.btnService.Name = "btnService"
        Me.btnService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnService.Size = New System.Drawing.Size(102, 32)
        Me.btnService.TabIndex = 2
        Me.btnService.Text = "Service"
        Me.btnService.UseVisualStyleBackColor = false
        '
        'btnOpenClosedll
        '
        Me.btnOpenClosedll.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpenClosedll.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOpenClosedll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOpenClosedll.Location = New System.Drawing.Point(240, 10)
        Me.btnOpenClosedll.Name = "btnOpenClosedll"
        Me.btnOpenClosedll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOpenClosedll.Size = New System.Drawing.Size(102, 32)
        Me.btnOpenClosedll.TabIndex = 1
        Me.btnOpenClosedll.Text = "Open dll"
        Me.btnOpenClosedll.UseVisualStyleBackColor = false
        '
        'lstResults
        '
        Me.lstResults.BackColor = System.Drawing.SystemColors.Window
        Me.lstResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstResults.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstResults.ItemHeight = 16
        Me.lstResults.Location = New System.Drawing.Point(20, 130)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstResults.Size = New System.Drawing.Size(542, 404)
        Me.lstResults.TabIndex = 0
        '
        'Timer
        '
        '
        'btnRegLSP64
        '
        Me.btnRegLSP64.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegLSP64.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRegLSP64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegLSP64.Location = New System.Drawing.Point(240, 52)
        Me.btnRegLSP64.Name = "btnRegLSP64"
        Me.btnRegLSP64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRegLSP64.Size = New System.Drawing.Size(102, 32)
        Me.btnRegLSP64.TabIndex = 17
        Me.btnRegLSP64.Text = "Unreg LSP64"
        Me.btnRegLSP64.UseVisualStyleBackColor = False
        '
        'frmtorroTec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(578, 609)
        Me.Controls.Add(Me.btnRegLSP64)
        Me.Controls.Add(Me.btnLoadINI)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnStartStopSvc)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.btnReinstall)
        Me.Controls.Add(Me.btnCleanWinsock)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnRegLSP)
        Me.Controls.Add(Me.ctrlInet)
        Me.Controls.Add(Me.btnLSP)
        Me.Controls.Add(Me.btnVersions)
        Me.Controls.Add(Me.btnRemovedll)
        Me.Controls.Add(Me.btnCheckdll)
        Me.Controls.Add(Me.btnService)
        Me.Controls.Add(Me.btnOpenClosedll)
        Me.Controls.Add(Me.lstResults)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(5, 38)
        Me.Name = "frmtorroTec"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "cydeTo Monitor"
        CType(Me.ctrlInet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Public WithEvents btnRegLSP64 As System.Windows.Forms.Button
#End Region
End Class
