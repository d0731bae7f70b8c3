<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBerichtsAuswahl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBerichtsAuswahl))
        Me.lstComputer = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAbbrechen = New System.Windows.Forms.Button()
        Me.cmdHinzu = New System.Windows.Forms.Button()
        Me.cmdLoe = New System.Windows.Forms.Button()
        Me.chkDatenbank = New System.Windows.Forms.CheckBox()
        Me.chkDatum = New System.Windows.Forms.CheckBox()
        Me.DateTimePickerDatum = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'lstComputer
        '
        Me.lstComputer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstComputer.FormattingEnabled = True
        Me.lstComputer.ItemHeight = 15
        Me.lstComputer.Location = New System.Drawing.Point(10, 25)
        Me.lstComputer.Margin = New System.Windows.Forms.Padding(2)
        Me.lstComputer.Name = "lstComputer"
        Me.lstComputer.Size = New System.Drawing.Size(197, 199)
        Me.lstComputer.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(244, 337)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(65, 27)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&Ok"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAbbrechen
        '
        Me.cmdAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbrechen.Location = New System.Drawing.Point(161, 337)
        Me.cmdAbbrechen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAbbrechen.Name = "cmdAbbrechen"
        Me.cmdAbbrechen.Size = New System.Drawing.Size(78, 27)
        Me.cmdAbbrechen.TabIndex = 2
        Me.cmdAbbrechen.Text = "&Abbrechen"
        Me.cmdAbbrechen.UseVisualStyleBackColor = True
        '
        'cmdHinzu
        '
        Me.cmdHinzu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHinzu.Location = New System.Drawing.Point(220, 25)
        Me.cmdHinzu.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdHinzu.Name = "cmdHinzu"
        Me.cmdHinzu.Size = New System.Drawing.Size(91, 42)
        Me.cmdHinzu.TabIndex = 3
        Me.cmdHinzu.Text = "Computer hinzufügen"
        Me.cmdHinzu.UseVisualStyleBackColor = True
        '
        'cmdLoe
        '
        Me.cmdLoe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoe.Location = New System.Drawing.Point(220, 73)
        Me.cmdLoe.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdLoe.Name = "cmdLoe"
        Me.cmdLoe.Size = New System.Drawing.Size(91, 42)
        Me.cmdLoe.TabIndex = 3
        Me.cmdLoe.Text = "Computer löschen"
        Me.cmdLoe.UseVisualStyleBackColor = True
        '
        'chkDatenbank
        '
        Me.chkDatenbank.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDatenbank.AutoSize = True
        Me.chkDatenbank.Checked = True
        Me.chkDatenbank.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDatenbank.Location = New System.Drawing.Point(12, 240)
        Me.chkDatenbank.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDatenbank.Name = "chkDatenbank"
        Me.chkDatenbank.Size = New System.Drawing.Size(185, 19)
        Me.chkDatenbank.TabIndex = 4
        Me.chkDatenbank.Text = "Werte aus Datenbank nehmen"
        Me.chkDatenbank.UseVisualStyleBackColor = True
        '
        'chkDatum
        '
        Me.chkDatum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDatum.AutoSize = True
        Me.chkDatum.Checked = True
        Me.chkDatum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDatum.Location = New System.Drawing.Point(33, 265)
        Me.chkDatum.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDatum.Name = "chkDatum"
        Me.chkDatum.Size = New System.Drawing.Size(174, 19)
        Me.chkDatum.TabIndex = 5
        Me.chkDatum.Text = "sofern sie nicht älter sind als"
        Me.chkDatum.UseVisualStyleBackColor = True
        '
        'DateTimePickerDatum
        '
        Me.DateTimePickerDatum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimePickerDatum.Location = New System.Drawing.Point(50, 290)
        Me.DateTimePickerDatum.Margin = New System.Windows.Forms.Padding(2)
        Me.DateTimePickerDatum.Name = "DateTimePickerDatum"
        Me.DateTimePickerDatum.Size = New System.Drawing.Size(203, 23)
        Me.DateTimePickerDatum.TabIndex = 6
        '
        'frmBerichtsAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 375)
        Me.Controls.Add(Me.DateTimePickerDatum)
        Me.Controls.Add(Me.chkDatum)
        Me.Controls.Add(Me.chkDatenbank)
        Me.Controls.Add(Me.cmdLoe)
        Me.Controls.Add(Me.cmdHinzu)
        Me.Controls.Add(Me.cmdAbbrechen)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lstComputer)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MinimumSize = New System.Drawing.Size(264, 407)
        Me.Name = "frmBerichtsAuswahl"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hardware Bericht"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstComputer As ListBox
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdAbbrechen As Button
    Friend WithEvents cmdHinzu As Button
    Friend WithEvents cmdLoe As Button
    Friend WithEvents chkDatenbank As CheckBox
    Friend WithEvents chkDatum As CheckBox
    Friend WithEvents DateTimePickerDatum As DateTimePicker
End Class
