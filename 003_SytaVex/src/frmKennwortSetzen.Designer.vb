<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKennwortSetzen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKennwortSetzen))
        Me.lstComputer = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKennwort = New System.Windows.Forms.MaskedTextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.raddeaktivieren = New System.Windows.Forms.RadioButton()
        Me.radAktivieren = New System.Windows.Forms.RadioButton()
        Me.radLassen = New System.Windows.Forms.RadioButton()
        Me.chkAnlegen = New System.Windows.Forms.CheckBox()
        Me.chkKlar = New System.Windows.Forms.CheckBox()
        Me.cmdAusführen = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrPunkte = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.gp1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstComputer
        '
        Me.lstComputer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstComputer.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.ItemHeight = 17
        Me.lstComputer.Location = New System.Drawing.Point(5, 18)
        Me.lstComputer.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.lstComputer.Name = "lstComputer"
        Me.lstComputer.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstComputer.Size = New System.Drawing.Size(108, 225)
        Me.lstComputer.Sorted = True
        Me.lstComputer.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Computer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Benutzer"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Kennwort"
        '
        'txtKennwort
        '
        Me.txtKennwort.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKennwort.Location = New System.Drawing.Point(69, 49)
        Me.txtKennwort.Name = "txtKennwort"
        Me.txtKennwort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtKennwort.Size = New System.Drawing.Size(100, 25)
        Me.txtKennwort.TabIndex = 3
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(69, 19)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(100, 25)
        Me.txtUser.TabIndex = 4
        Me.txtUser.Text = "Administrator"
        '
        'gp1
        '
        Me.gp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gp1.Controls.Add(Me.GroupBox2)
        Me.gp1.Controls.Add(Me.chkAnlegen)
        Me.gp1.Controls.Add(Me.chkKlar)
        Me.gp1.Controls.Add(Me.txtUser)
        Me.gp1.Controls.Add(Me.Label2)
        Me.gp1.Controls.Add(Me.txtKennwort)
        Me.gp1.Controls.Add(Me.Label3)
        Me.gp1.Location = New System.Drawing.Point(5, 20)
        Me.gp1.Margin = New System.Windows.Forms.Padding(5, 20, 5, 5)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(278, 228)
        Me.gp1.TabIndex = 5
        Me.gp1.TabStop = False
        Me.gp1.Text = "Lokale Benutzer"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.raddeaktivieren)
        Me.GroupBox2.Controls.Add(Me.radAktivieren)
        Me.GroupBox2.Controls.Add(Me.radLassen)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(179, 99)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Account"
        '
        'raddeaktivieren
        '
        Me.raddeaktivieren.AutoSize = True
        Me.raddeaktivieren.Location = New System.Drawing.Point(6, 66)
        Me.raddeaktivieren.Name = "raddeaktivieren"
        Me.raddeaktivieren.Size = New System.Drawing.Size(89, 19)
        Me.raddeaktivieren.TabIndex = 0
        Me.raddeaktivieren.Text = "deaktivieren"
        Me.raddeaktivieren.UseVisualStyleBackColor = True
        '
        'radAktivieren
        '
        Me.radAktivieren.AutoSize = True
        Me.radAktivieren.Location = New System.Drawing.Point(6, 43)
        Me.radAktivieren.Name = "radAktivieren"
        Me.radAktivieren.Size = New System.Drawing.Size(76, 19)
        Me.radAktivieren.TabIndex = 0
        Me.radAktivieren.Text = "aktivieren"
        Me.radAktivieren.UseVisualStyleBackColor = True
        '
        'radLassen
        '
        Me.radLassen.AutoSize = True
        Me.radLassen.Checked = True
        Me.radLassen.Location = New System.Drawing.Point(7, 20)
        Me.radLassen.Name = "radLassen"
        Me.radLassen.Size = New System.Drawing.Size(116, 19)
        Me.radLassen.TabIndex = 0
        Me.radLassen.TabStop = True
        Me.radLassen.Text = "Zustand belassen"
        Me.radLassen.UseVisualStyleBackColor = True
        '
        'chkAnlegen
        '
        Me.chkAnlegen.AutoSize = True
        Me.chkAnlegen.Location = New System.Drawing.Point(13, 84)
        Me.chkAnlegen.Name = "chkAnlegen"
        Me.chkAnlegen.Size = New System.Drawing.Size(222, 19)
        Me.chkAnlegen.TabIndex = 6
        Me.chkAnlegen.Text = "Anlegen wenn noch nicht vorhanden"
        Me.chkAnlegen.UseVisualStyleBackColor = True
        '
        'chkKlar
        '
        Me.chkKlar.AutoSize = True
        Me.chkKlar.Location = New System.Drawing.Point(187, 51)
        Me.chkKlar.Name = "chkKlar"
        Me.chkKlar.Size = New System.Drawing.Size(65, 19)
        Me.chkKlar.TabIndex = 5
        Me.chkKlar.Text = "Klartext"
        Me.chkKlar.UseVisualStyleBackColor = True
        '
        'cmdAusführen
        '
        Me.cmdAusführen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAusführen.Location = New System.Drawing.Point(217, 3)
        Me.cmdAusführen.Name = "cmdAusführen"
        Me.cmdAusführen.Size = New System.Drawing.Size(85, 27)
        Me.cmdAusführen.TabIndex = 6
        Me.cmdAusführen.Text = "&Ausführen"
        Me.cmdAusführen.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.Location = New System.Drawing.Point(117, 3)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(87, 27)
        Me.cmdAbbrechen.TabIndex = 6
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'bgWorker
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 321)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(32, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusLabel1
        '
        Me.statusLabel1.Name = "statusLabel1"
        Me.statusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'tmrPunkte
        '
        Me.tmrPunkte.Interval = 500
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.26499!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 69.73501!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 2, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(454, 317)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lstComputer)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 7)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(128, 263)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdAusführen)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(141, 276)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(305, 34)
        Me.FlowLayoutPanel2.TabIndex = 6
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.BackColor = System.Drawing.Color.Wheat
        Me.FlowLayoutPanel3.Controls.Add(Me.gp1)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(141, 7)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(298, 263)
        Me.FlowLayoutPanel3.TabIndex = 7
        '
        'frmKennwortSetzen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(454, 343)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(470, 382)
        Me.Name = "frmKennwortSetzen"
        Me.Text = "Remote Kennwörter setzen"
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstComputer As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtKennwort As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents gp1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkKlar As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents raddeaktivieren As System.Windows.Forms.RadioButton
    Friend WithEvents radAktivieren As System.Windows.Forms.RadioButton
    Friend WithEvents radLassen As System.Windows.Forms.RadioButton
    Friend WithEvents chkAnlegen As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAusführen As System.Windows.Forms.Button
    Friend WithEvents cmdAbbrechen As System.Windows.Forms.Button
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tmrPunkte As System.Windows.Forms.Timer
    Friend WithEvents statusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel3 As FlowLayoutPanel
End Class
