<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAssistenZeitplan2
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdWeiter = New System.Windows.Forms.Button()
        Me.cmbXHaufigkeit = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAm = New System.Windows.Forms.Label()
        Me.datepicker = New System.Windows.Forms.DateTimePicker()
        Me.timepicker = New System.Windows.Forms.DateTimePicker()
        Me.lblUm = New System.Windows.Forms.Label()
        Me.cmbxTen = New System.Windows.Forms.NumericUpDown()
        Me.lbljeden = New System.Windows.Forms.Label()
        Me.lblTagWoche = New System.Windows.Forms.Label()
        Me.lblWochentage = New System.Windows.Forms.Label()
        Me.chkDi = New System.Windows.Forms.CheckBox()
        Me.chkMo = New System.Windows.Forms.CheckBox()
        Me.chkMi = New System.Windows.Forms.CheckBox()
        Me.chkDo = New System.Windows.Forms.CheckBox()
        Me.chkFr = New System.Windows.Forms.CheckBox()
        Me.chkSa = New System.Windows.Forms.CheckBox()
        Me.chkSo = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.flwPan2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        CType(Me.cmbxTen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.flwPan2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(402, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Zeitplan"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdWeiter
        '
        Me.cmdWeiter.Location = New System.Drawing.Point(329, 2)
        Me.cmdWeiter.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdWeiter.Name = "cmdWeiter"
        Me.cmdWeiter.Size = New System.Drawing.Size(75, 27)
        Me.cmdWeiter.TabIndex = 4
        Me.cmdWeiter.Text = "&Weiter"
        Me.cmdWeiter.UseVisualStyleBackColor = True
        '
        'cmbXHaufigkeit
        '
        Me.flwPan2.SetFlowBreak(Me.cmbXHaufigkeit, True)
        Me.cmbXHaufigkeit.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbXHaufigkeit.FormattingEnabled = True
        Me.cmbXHaufigkeit.Items.AddRange(New Object() {"Täglich", "Wöchentlich", "Einmal"})
        Me.cmbXHaufigkeit.Location = New System.Drawing.Point(68, 2)
        Me.cmbXHaufigkeit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.cmbXHaufigkeit.Name = "cmbXHaufigkeit"
        Me.cmbXHaufigkeit.Size = New System.Drawing.Size(107, 25)
        Me.cmbXHaufigkeit.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 4, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Häufigkeit"
        '
        'lblAm
        '
        Me.lblAm.AutoSize = True
        Me.lblAm.Location = New System.Drawing.Point(2, 42)
        Me.lblAm.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.lblAm.Name = "lblAm"
        Me.lblAm.Size = New System.Drawing.Size(24, 15)
        Me.lblAm.TabIndex = 7
        Me.lblAm.Text = "am"
        '
        'datepicker
        '
        Me.datepicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.datepicker.Location = New System.Drawing.Point(30, 39)
        Me.datepicker.Margin = New System.Windows.Forms.Padding(2)
        Me.datepicker.MinDate = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.datepicker.Name = "datepicker"
        Me.datepicker.Size = New System.Drawing.Size(199, 25)
        Me.datepicker.TabIndex = 8
        '
        'timepicker
        '
        Me.flwPan2.SetFlowBreak(Me.timepicker, True)
        Me.timepicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.timepicker.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.timepicker.Location = New System.Drawing.Point(31, 68)
        Me.timepicker.Margin = New System.Windows.Forms.Padding(2)
        Me.timepicker.MinDate = New Date(2012, 1, 1, 0, 0, 0, 0)
        Me.timepicker.Name = "timepicker"
        Me.timepicker.ShowUpDown = True
        Me.timepicker.Size = New System.Drawing.Size(101, 25)
        Me.timepicker.TabIndex = 10
        '
        'lblUm
        '
        Me.lblUm.AutoSize = True
        Me.lblUm.Location = New System.Drawing.Point(2, 71)
        Me.lblUm.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.lblUm.Name = "lblUm"
        Me.lblUm.Size = New System.Drawing.Size(25, 15)
        Me.lblUm.TabIndex = 9
        Me.lblUm.Text = "um"
        '
        'cmbxTen
        '
        Me.cmbxTen.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbxTen.Location = New System.Drawing.Point(276, 39)
        Me.cmbxTen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbxTen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cmbxTen.Name = "cmbxTen"
        Me.cmbxTen.Size = New System.Drawing.Size(34, 25)
        Me.cmbxTen.TabIndex = 11
        Me.cmbxTen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbljeden
        '
        Me.lbljeden.AutoSize = True
        Me.lbljeden.Location = New System.Drawing.Point(233, 42)
        Me.lbljeden.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.lbljeden.Name = "lbljeden"
        Me.lbljeden.Size = New System.Drawing.Size(39, 15)
        Me.lbljeden.TabIndex = 12
        Me.lbljeden.Text = "jeden "
        '
        'lblTagWoche
        '
        Me.lblTagWoche.AutoSize = True
        Me.flwPan2.SetFlowBreak(Me.lblTagWoche, True)
        Me.lblTagWoche.Location = New System.Drawing.Point(314, 42)
        Me.lblTagWoche.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.lblTagWoche.Name = "lblTagWoche"
        Me.lblTagWoche.Size = New System.Drawing.Size(26, 15)
        Me.lblTagWoche.TabIndex = 13
        Me.lblTagWoche.Text = "Tag"
        '
        'lblWochentage
        '
        Me.lblWochentage.AutoSize = True
        Me.flwPan2.SetFlowBreak(Me.lblWochentage, True)
        Me.lblWochentage.Location = New System.Drawing.Point(2, 105)
        Me.lblWochentage.Margin = New System.Windows.Forms.Padding(2, 10, 2, 0)
        Me.lblWochentage.Name = "lblWochentage"
        Me.lblWochentage.Size = New System.Drawing.Size(74, 15)
        Me.lblWochentage.TabIndex = 14
        Me.lblWochentage.Text = "Wochentage"
        '
        'chkDi
        '
        Me.chkDi.AutoSize = True
        Me.chkDi.Location = New System.Drawing.Point(50, 122)
        Me.chkDi.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDi.Name = "chkDi"
        Me.chkDi.Size = New System.Drawing.Size(37, 19)
        Me.chkDi.TabIndex = 15
        Me.chkDi.Text = "Di"
        Me.chkDi.UseVisualStyleBackColor = True
        '
        'chkMo
        '
        Me.chkMo.AutoSize = True
        Me.chkMo.Location = New System.Drawing.Point(2, 122)
        Me.chkMo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMo.Name = "chkMo"
        Me.chkMo.Size = New System.Drawing.Size(44, 19)
        Me.chkMo.TabIndex = 16
        Me.chkMo.Text = "Mo"
        Me.chkMo.UseVisualStyleBackColor = True
        '
        'chkMi
        '
        Me.chkMi.AutoSize = True
        Me.chkMi.Location = New System.Drawing.Point(91, 122)
        Me.chkMi.Margin = New System.Windows.Forms.Padding(2)
        Me.chkMi.Name = "chkMi"
        Me.chkMi.Size = New System.Drawing.Size(40, 19)
        Me.chkMi.TabIndex = 18
        Me.chkMi.Text = "Mi"
        Me.chkMi.UseVisualStyleBackColor = True
        '
        'chkDo
        '
        Me.chkDo.AutoSize = True
        Me.chkDo.Location = New System.Drawing.Point(135, 122)
        Me.chkDo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDo.Name = "chkDo"
        Me.chkDo.Size = New System.Drawing.Size(41, 19)
        Me.chkDo.TabIndex = 17
        Me.chkDo.Text = "Do"
        Me.chkDo.UseVisualStyleBackColor = True
        '
        'chkFr
        '
        Me.chkFr.AutoSize = True
        Me.flwPan2.SetFlowBreak(Me.chkFr, True)
        Me.chkFr.Location = New System.Drawing.Point(180, 122)
        Me.chkFr.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFr.Name = "chkFr"
        Me.chkFr.Size = New System.Drawing.Size(36, 19)
        Me.chkFr.TabIndex = 19
        Me.chkFr.Text = "Fr"
        Me.chkFr.UseVisualStyleBackColor = True
        '
        'chkSa
        '
        Me.chkSa.AutoSize = True
        Me.chkSa.Location = New System.Drawing.Point(2, 145)
        Me.chkSa.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSa.Name = "chkSa"
        Me.chkSa.Size = New System.Drawing.Size(38, 19)
        Me.chkSa.TabIndex = 21
        Me.chkSa.Text = "Sa"
        Me.chkSa.UseVisualStyleBackColor = True
        '
        'chkSo
        '
        Me.chkSo.AutoSize = True
        Me.chkSo.Location = New System.Drawing.Point(44, 145)
        Me.chkSo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSo.Name = "chkSo"
        Me.chkSo.Size = New System.Drawing.Size(39, 19)
        Me.chkSo.TabIndex = 20
        Me.chkSo.Text = "So"
        Me.chkSo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.flwPan2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(414, 391)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1, 1)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'flwPan2
        '
        Me.flwPan2.Controls.Add(Me.Label2)
        Me.flwPan2.Controls.Add(Me.cmbXHaufigkeit)
        Me.flwPan2.Controls.Add(Me.lblAm)
        Me.flwPan2.Controls.Add(Me.datepicker)
        Me.flwPan2.Controls.Add(Me.lbljeden)
        Me.flwPan2.Controls.Add(Me.cmbxTen)
        Me.flwPan2.Controls.Add(Me.lblTagWoche)
        Me.flwPan2.Controls.Add(Me.lblUm)
        Me.flwPan2.Controls.Add(Me.timepicker)
        Me.flwPan2.Controls.Add(Me.lblWochentage)
        Me.flwPan2.Controls.Add(Me.chkMo)
        Me.flwPan2.Controls.Add(Me.chkDi)
        Me.flwPan2.Controls.Add(Me.chkMi)
        Me.flwPan2.Controls.Add(Me.chkDo)
        Me.flwPan2.Controls.Add(Me.chkFr)
        Me.flwPan2.Controls.Add(Me.chkSa)
        Me.flwPan2.Controls.Add(Me.chkSo)
        Me.flwPan2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flwPan2.Location = New System.Drawing.Point(7, 47)
        Me.flwPan2.Name = "flwPan2"
        Me.flwPan2.Size = New System.Drawing.Size(400, 305)
        Me.flwPan2.TabIndex = 6
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdWeiter)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdAbbrechen)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 355)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(406, 32)
        Me.FlowLayoutPanel2.TabIndex = 7
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Location = New System.Drawing.Point(216, 2)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(2, 2, 10, 2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(101, 27)
        Me.cmdAbbrechen.TabIndex = 4
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'frmAssistenZeitplan2
        '
        Me.AcceptButton = Me.cmdWeiter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(414, 391)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssistenZeitplan2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zeitplan Assistent Schritt 3 von 3"
        CType(Me.cmbxTen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.flwPan2.ResumeLayout(False)
        Me.flwPan2.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents cmdWeiter As Button
    Friend WithEvents cmbXHaufigkeit As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblAm As Label
    Friend WithEvents datepicker As DateTimePicker
    Friend WithEvents timepicker As DateTimePicker
    Friend WithEvents lblUm As Label
    Friend WithEvents cmbxTen As NumericUpDown
    Friend WithEvents lbljeden As Label
    Friend WithEvents lblTagWoche As Label
    Friend WithEvents lblWochentage As Label
    Friend WithEvents chkDi As CheckBox
    Friend WithEvents chkMo As CheckBox
    Friend WithEvents chkMi As CheckBox
    Friend WithEvents chkDo As CheckBox
    Friend WithEvents chkFr As CheckBox
    Friend WithEvents chkSa As CheckBox
    Friend WithEvents chkSo As CheckBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents flwPan2 As FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents cmdAbbrechen As Button
End Class
