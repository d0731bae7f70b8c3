<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZeitplanHerunterfahrenZeit
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZeitplanHerunterfahrenZeit))
        Me.scrBarShutdown = New System.Windows.Forms.TrackBar()
        Me.lblShutdownWert = New System.Windows.Forms.Label()
        Me.cmOK = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.scrBarShutdown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'scrBarShutdown
        '
        Me.scrBarShutdown.Location = New System.Drawing.Point(2, 2)
        Me.scrBarShutdown.Margin = New System.Windows.Forms.Padding(2)
        Me.scrBarShutdown.Maximum = 300
        Me.scrBarShutdown.Minimum = 1
        Me.scrBarShutdown.Name = "scrBarShutdown"
        Me.scrBarShutdown.Size = New System.Drawing.Size(218, 45)
        Me.scrBarShutdown.TabIndex = 12
        Me.scrBarShutdown.Value = 1
        '
        'lblShutdownWert
        '
        Me.lblShutdownWert.AutoSize = True
        Me.lblShutdownWert.Location = New System.Drawing.Point(225, 0)
        Me.lblShutdownWert.Name = "lblShutdownWert"
        Me.lblShutdownWert.Size = New System.Drawing.Size(41, 15)
        Me.lblShutdownWert.TabIndex = 13
        Me.lblShutdownWert.Text = "Label1"
        '
        'cmOK
        '
        Me.cmOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmOK.Location = New System.Drawing.Point(326, 90)
        Me.cmOK.Name = "cmOK"
        Me.cmOK.Size = New System.Drawing.Size(75, 29)
        Me.cmOK.TabIndex = 14
        Me.cmOK.Text = "&OK"
        Me.cmOK.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmOK, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(411, 129)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.scrBarShutdown)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblShutdownWert)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(391, 74)
        Me.FlowLayoutPanel1.TabIndex = 15
        '
        'frmZeitplanHerunterfahrenZeit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(411, 129)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZeitplanHerunterfahrenZeit"
        Me.Text = "Zeit vor dem Heunterfahren"
        CType(Me.scrBarShutdown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents scrBarShutdown As System.Windows.Forms.TrackBar
    Friend WithEvents lblShutdownWert As System.Windows.Forms.Label
    Friend WithEvents cmOK As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
End Class
