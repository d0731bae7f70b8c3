<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErweiterteSuche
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErweiterteSuche))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkComputerName = New System.Windows.Forms.CheckBox()
        Me.chkNotiz = New System.Windows.Forms.CheckBox()
        Me.txtSuche = New System.Windows.Forms.TextBox()
        Me.cmdSuchen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSuchen, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(389, 163)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkComputerName)
        Me.FlowLayoutPanel1.Controls.Add(Me.chkNotiz)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtSuche)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 7)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(375, 115)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.Label1, True)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Suche nach"
        '
        'chkComputerName
        '
        Me.chkComputerName.AutoSize = True
        Me.chkComputerName.Checked = True
        Me.chkComputerName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel1.SetFlowBreak(Me.chkComputerName, True)
        Me.chkComputerName.Location = New System.Drawing.Point(3, 28)
        Me.chkComputerName.Name = "chkComputerName"
        Me.chkComputerName.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chkComputerName.Size = New System.Drawing.Size(135, 19)
        Me.chkComputerName.TabIndex = 2
        Me.chkComputerName.Text = "Computer Name"
        Me.chkComputerName.UseVisualStyleBackColor = True
        '
        'chkNotiz
        '
        Me.chkNotiz.AutoSize = True
        Me.chkNotiz.Checked = True
        Me.chkNotiz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel1.SetFlowBreak(Me.chkNotiz, True)
        Me.chkNotiz.Location = New System.Drawing.Point(3, 53)
        Me.chkNotiz.Name = "chkNotiz"
        Me.chkNotiz.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chkNotiz.Size = New System.Drawing.Size(74, 19)
        Me.chkNotiz.TabIndex = 3
        Me.chkNotiz.Text = "Notiz"
        Me.chkNotiz.UseVisualStyleBackColor = True
        '
        'txtSuche
        '
        Me.txtSuche.Location = New System.Drawing.Point(3, 82)
        Me.txtSuche.Name = "txtSuche"
        Me.txtSuche.Size = New System.Drawing.Size(215, 23)
        Me.txtSuche.TabIndex = 0
        '
        'cmdSuchen
        '
        Me.cmdSuchen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSuchen.Location = New System.Drawing.Point(295, 128)
        Me.cmdSuchen.Name = "cmdSuchen"
        Me.cmdSuchen.Size = New System.Drawing.Size(87, 28)
        Me.cmdSuchen.TabIndex = 1
        Me.cmdSuchen.Text = "Suchen"
        Me.cmdSuchen.UseVisualStyleBackColor = True
        '
        'frmErweiterteSuche
        '
        Me.AcceptButton = Me.cmdSuchen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(389, 163)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmErweiterteSuche"
        Me.Text = "Erweiterte Suche"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents chkComputerName As CheckBox
    Friend WithEvents chkNotiz As CheckBox
    Friend WithEvents txtSuche As TextBox
    Friend WithEvents cmdSuchen As Button
End Class
