<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeldungErststart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeldungErststart))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rtBx1Meldung = New System.Windows.Forms.RichTextBox()
        Me.cmdSelbst = New System.Windows.Forms.Button()
        Me.lblUeberschrift = New System.Windows.Forms.Label()
        Me.cmdComputermanagerGP = New System.Windows.Forms.Button()
        Me.cmdBeenden = New System.Windows.Forms.Button()
        Me.llHilfe = New System.Windows.Forms.LinkLabel()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.rtBx1Meldung, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSelbst, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUeberschrift, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdComputermanagerGP, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdBeenden, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.llHilfe, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(693, 250)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'rtBx1Meldung
        '
        Me.rtBx1Meldung.BackColor = System.Drawing.SystemColors.Control
        Me.rtBx1Meldung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.rtBx1Meldung, 2)
        Me.rtBx1Meldung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtBx1Meldung.Location = New System.Drawing.Point(18, 46)
        Me.rtBx1Meldung.Margin = New System.Windows.Forms.Padding(9, 9, 9, 9)
        Me.rtBx1Meldung.Name = "rtBx1Meldung"
        Me.rtBx1Meldung.ReadOnly = True
        Me.rtBx1Meldung.Size = New System.Drawing.Size(604, 107)
        Me.rtBx1Meldung.TabIndex = 0
        Me.rtBx1Meldung.Text = ""
        '
        'cmdSelbst
        '
        Me.cmdSelbst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelbst.Location = New System.Drawing.Point(11, 170)
        Me.cmdSelbst.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSelbst.Name = "cmdSelbst"
        Me.cmdSelbst.Size = New System.Drawing.Size(411, 27)
        Me.cmdSelbst.TabIndex = 1
        Me.cmdSelbst.Text = "Ich erstelle die Gruppenrichtlinie selbst"
        Me.cmdSelbst.UseVisualStyleBackColor = True
        '
        'lblUeberschrift
        '
        Me.lblUeberschrift.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUeberschrift.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblUeberschrift, 3)
        Me.lblUeberschrift.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberschrift.Location = New System.Drawing.Point(11, 10)
        Me.lblUeberschrift.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUeberschrift.Name = "lblUeberschrift"
        Me.lblUeberschrift.Size = New System.Drawing.Size(662, 17)
        Me.lblUeberschrift.TabIndex = 3
        Me.lblUeberschrift.Text = " Erster Start Computermanager"
        Me.lblUeberschrift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdComputermanagerGP
        '
        Me.cmdComputermanagerGP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdComputermanagerGP.Location = New System.Drawing.Point(11, 207)
        Me.cmdComputermanagerGP.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdComputermanagerGP.Name = "cmdComputermanagerGP"
        Me.cmdComputermanagerGP.Size = New System.Drawing.Size(411, 27)
        Me.cmdComputermanagerGP.TabIndex = 0
        Me.cmdComputermanagerGP.Text = "Computermanager soll die Gruppenrichtlinie erstellen (empfohlen)"
        Me.cmdComputermanagerGP.UseVisualStyleBackColor = True
        '
        'cmdBeenden
        '
        Me.cmdBeenden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmdBeenden, 2)
        Me.cmdBeenden.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdBeenden.Location = New System.Drawing.Point(504, 207)
        Me.cmdBeenden.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdBeenden.Name = "cmdBeenden"
        Me.cmdBeenden.Size = New System.Drawing.Size(169, 27)
        Me.cmdBeenden.TabIndex = 2
        Me.cmdBeenden.Text = "&Programm beenden"
        Me.cmdBeenden.UseVisualStyleBackColor = True
        '
        'llHilfe
        '
        Me.llHilfe.AutoEllipsis = True
        Me.llHilfe.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.llHilfe, 2)
        Me.llHilfe.Dock = System.Windows.Forms.DockStyle.Right
        Me.llHilfe.Location = New System.Drawing.Point(640, 162)
        Me.llHilfe.Name = "llHilfe"
        Me.llHilfe.Size = New System.Drawing.Size(32, 37)
        Me.llHilfe.TabIndex = 4
        Me.llHilfe.TabStop = True
        Me.llHilfe.Text = "Hilfe"
        '
        'bgWorker
        '
        '
        'frmMeldungErststart
        '
        Me.AcceptButton = Me.cmdBeenden
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdBeenden
        Me.ClientSize = New System.Drawing.Size(693, 250)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmMeldungErststart"
        Me.Text = "Erster Start des Computermanagers"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents rtBx1Meldung As RichTextBox
    Friend WithEvents cmdBeenden As Button
    Friend WithEvents cmdSelbst As Button
    Friend WithEvents lblUeberschrift As Label
    Friend WithEvents cmdComputermanagerGP As Button
    Friend WithEvents llHilfe As LinkLabel
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
End Class
