Option Strict Off
Option Explicit On
Imports System.io
Imports System.Drawing.Printing
Imports System.Drawing.Text
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
		Me.Cos1Result.Visible = False
		Me.Cos2Result.Location = New System.Drawing.Point(168, 488)
		Me.Cos2Result.Name = "Cos2Result"
		Me.Cos2Result.Size = New System.Drawing.Size(48, 23)
		Me.Cos2Result.TabIndex = 67
		Me.Cos2Result.Text = "4.0"
		Me.Cos2Result.Visible = False
		Me.Cos2SUB.Items.AddRange(New Object(){"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
		Me.Cos2SUB.Location = New System.Drawing.Point(112, 488)
		Me.Cos2SUB.Name = "Cos2SUB"
		Me.Cos2SUB.Size = New System.Drawing.Size(48, 30)
		Me.Cos2SUB.TabIndex = 66
		Me.Cos2SUB.Visible = False
		Me.Cos2ADD.Items.AddRange(New Object(){"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
		Me.Cos2ADD.Location = New System.Drawing.Point(48, 488)
		Me.Cos2ADD.Name = "Cos2ADD"
		Me.Cos2ADD.Size = New System.Drawing.Size(48, 30)
		Me.Cos2ADD.TabIndex = 65
		Me.Cos2ADD.Visible = False
		Me.Sine1Result.Location = New System.Drawing.Point(408, 432)
		Me.Sine1Result.Name = "Sine1Result"
		Me.Sine1Result.Size = New System.Drawing.Size(48, 23)
		Me.Sine1Result.TabIndex = 73
		Me.Sine1Result.Text = "12.0"
		Me.Sine1Result.Visible = False
		Me.Sine2SUB.Items.AddRange(New Object(){"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
		Me.Sine2SUB.Location = New System.Drawing.Point(352, 488)
		Me.Sine2SUB.Name = "Sine2SUB"
		Me.Sine2SUB.Size = New System.Drawing.Size(48, 30)
		Me.Sine2SUB.TabIndex = 72
		Me.Sine2SUB.Visible = False
		Me.Sine2ADD.Items.AddRange(New Object(){"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
		Me.Sine2ADD.Location = New System.Drawing.Point(288, 488)
		Me.Sine2ADD.Name = "Sine2ADD"
		Me.Sine2ADD.Size = New System.Drawing.Size(48, 30)
		Me.Sine2ADD.TabIndex = 71
		Me.Sine2ADD.Visible = False
		Me.Sine2Result.Location = New System.Drawing.Point(408, 488)
		Me.Sine2Result.Name = "Sine2Result"
		Me.Sine2Result.Size = New System.Drawing.Size(48, 23)
		Me.Sine2Result.TabIndex = 70
		Me.Sine2Result.Text = "6.0"
		Me.Sine2Result.Visible = False
		Me.Sine1SUB.Items.AddRange(New Object(){"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
		Me.Sine1SUB.Location = New System.Drawing.Point(352, 432)
		Me.Sine1SUB.Name = "Sine1SUB"
		Me.Sine1SUB.Size = New System.Drawing.Size(48, 30)
		Me.Sine1SUB.TabIndex = 69
		Me.Sine1SUB.Visible = False
		Me.Sine1ADD.Items.AddRange(New Object(){"0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0", "1.1", "1.2", "1.3", "1.4", "1.5", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
		Me.Sine1ADD.Location = New System.Drawing.Point(288, 432)
		Me.Sine1ADD.Name = "Sine1ADD"
		Me.Sine1ADD.Size = New System.Drawing.Size(48, 30)
		Me.Sine1ADD.TabIndex = 68
		Me.Sine1ADD.Visible = False
		Me.Button9.Location = New System.Drawing.Point(208, 464)
		Me.Button9.Name = "Button9"
		Me.Button9.Size = New System.Drawing.Size(104, 23)
		Me.Button9.TabIndex = 74
		Me.Button9.Text = "2.5  4.0  12.0  6.0"
		Me.Button9.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Button9.Visible = False
		Me.PrintPreviewDialog2.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.PrintPreviewDialog2.ClientSize = New System.Drawing.Size(400, 300)
		Me.PrintPreviewDialog2.Document = Me.PrintDocument2
		Me.PrintPreviewDialog2.Enabled = True
		Me.PrintPreviewDialog2.Icon = CType(resources.GetObject("PrintPreviewDialog2.Icon"), System.Drawing.Icon)
		Me.PrintPreviewDialog2.Location = New System.Drawing.Point(290, 202)
		Me.PrintPreviewDialog2.MinimumSize = New System.Drawing.Size(375, 250)
		Me.PrintPreviewDialog2.Name = "PrintPreviewDialog2"
		Me.PrintPreviewDialog2.TransparencyKey = System.Drawing.Color.Empty
		Me.PrintPreviewDialog2.Visible = False
		Me.LockIt1.Location = New System.Drawing.Point(232, 80)
		Me.LockIt1.Name = "LockIt1"
		Me.LockIt1.OcxState = CType(resources.GetObject("LockIt1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.LockIt1.Size = New System.Drawing.Size(75, 45)
		Me.LockIt1.TabIndex = 75
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(360, 163)
		Me.ContextMenu = Me.ContextMenu1
		Me.Controls.Add(Me.LockIt1)
		Me.Controls.Add(Me.Button9)
		Me.Controls.Add(Me.Sine1Result)
		Me.Controls.Add(Me.Sine2SUB)
		Me.Controls.Add(Me.Sine2ADD)
		Me.Controls.Add(Me.Sine2Result)
		Me.Controls.Add(Me.Sine1SUB)
		Me.Controls.Add(Me.Sine1ADD)
		Me.Controls.Add(Me.Cos2Result)
		Me.Controls.Add(Me.Cos2SUB)
		Me.Controls.Add(Me.Cos2ADD)
		Me.Controls.Add(Me.Cos1Result)
		Me.Controls.Add(Me.Cos1SUB)
		Me.Controls.Add(Me.Cos1ADD)
		Me.Controls.Add(Me.TransHold)
		Me.Controls.Add(Me.ThreeDhold)
		Me.Controls.Add(Me.labPleaseWait)
		Me.Controls.Add(Me.labLeader)
		Me.Controls.Add(Me.picCurrent)
		Me.Controls.Add(Me.holdCurrentBitMap)
		Me.Controls.Add(Me.CopyHold)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.picHold)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.labNamedColorsHide)
		Me.Controls.Add(Me.picBackground)
		Me.Controls.Add(Me.picDrawOn)
		Me.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.MainMenu1
		Me.Name = "Form1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		CType(Me.LockIt1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
