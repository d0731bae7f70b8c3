<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPing))
        Me.cmdPing = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.lblComputer = New System.Windows.Forms.Label()
        Me.chkDauer = New System.Windows.Forms.CheckBox()
        Me.cmBxIP = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DomainUpDown1 = New System.Windows.Forms.DomainUpDown()
        Me.SuspendLayout()
        '
        'cmdPing
        '
        Me.cmdPing.Location = New System.Drawing.Point(178, 166)
        Me.cmdPing.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdPing.Name = "cmdPing"
        Me.cmdPing.Size = New System.Drawing.Size(64, 27)
        Me.cmdPing.TabIndex = 0
        Me.cmdPing.Text = "&Ping"
        Me.cmdPing.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(80, 166)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(84, 27)
        Me.cmdAbbrechen.TabIndex = 1
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'lblComputer
        '
        Me.lblComputer.AutoSize = True
        Me.lblComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputer.Location = New System.Drawing.Point(77, 11)
        Me.lblComputer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblComputer.Name = "lblComputer"
        Me.lblComputer.Size = New System.Drawing.Size(48, 17)
        Me.lblComputer.TabIndex = 2
        Me.lblComputer.Text = "Label1"
        Me.lblComputer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDauer
        '
        Me.chkDauer.AutoSize = True
        Me.chkDauer.Location = New System.Drawing.Point(25, 46)
        Me.chkDauer.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDauer.Name = "chkDauer"
        Me.chkDauer.Size = New System.Drawing.Size(81, 19)
        Me.chkDauer.TabIndex = 3
        Me.chkDauer.Text = "Dauerping"
        Me.chkDauer.UseVisualStyleBackColor = True
        '
        'cmBxIP
        '
        Me.cmBxIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.cmBxIP.FormattingEnabled = True
        Me.cmBxIP.Items.AddRange(New Object() {"IPv4 oder IPv6", "nur IPv4", "nur IPv6"})
        Me.cmBxIP.Location = New System.Drawing.Point(86, 69)
        Me.cmBxIP.Margin = New System.Windows.Forms.Padding(2)
        Me.cmBxIP.Name = "cmBxIP"
        Me.cmBxIP.Size = New System.Drawing.Size(92, 24)
        Me.cmBxIP.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 73)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Protokoll"
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 117)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Paketgröße"
        '
        'DomainUpDown1
        '
        Me.DomainUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.DomainUpDown1.Items.Add("548")
        Me.DomainUpDown1.Items.Add("700")
        Me.DomainUpDown1.Items.Add("973")
        Me.DomainUpDown1.Items.Add("1000")
        Me.DomainUpDown1.Items.Add("1200")
        Me.DomainUpDown1.Items.Add("1472")
        Me.DomainUpDown1.Items.Add("1500")
        Me.DomainUpDown1.Location = New System.Drawing.Point(100, 115)
        Me.DomainUpDown1.Margin = New System.Windows.Forms.Padding(2)
        Me.DomainUpDown1.Name = "DomainUpDown1"
        Me.DomainUpDown1.Size = New System.Drawing.Size(90, 23)
        Me.DomainUpDown1.TabIndex = 7
        Me.DomainUpDown1.Text = "DomainUpDown1"
        '
        'frmPing
        '
        Me.AcceptButton = Me.cmdPing
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(253, 204)
        Me.Controls.Add(Me.DomainUpDown1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmBxIP)
        Me.Controls.Add(Me.chkDauer)
        Me.Controls.Add(Me.lblComputer)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdPing)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPing"
        Me.Text = "Ping"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdPing As Button
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents lblComputer As Label
    Friend WithEvents chkDauer As CheckBox
    Friend WithEvents cmBxIP As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DomainUpDown1 As DomainUpDown
End Class
