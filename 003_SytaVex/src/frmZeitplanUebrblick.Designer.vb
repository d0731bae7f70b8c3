<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZeitplanUebrblick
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZeitplanUebrblick))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdSchließen = New System.Windows.Forms.Button()
        Me.lstPlaene = New System.Windows.Forms.ListBox()
        Me.rtfBox1 = New System.Windows.Forms.RichTextBox()
        Me.llLog = New System.Windows.Forms.LinkLabel()
        Me.llZeitVormHerunterfahren = New System.Windows.Forms.LinkLabel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdNeu = New System.Windows.Forms.Button()
        Me.cmdDeaktivieren = New System.Windows.Forms.Button()
        Me.cmdBearbeiten = New System.Windows.Forms.Button()
        Me.cmdUmbennen = New System.Windows.Forms.Button()
        Me.cmdLöschen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.38977!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.61023!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSchließen, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lstPlaene, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rtfBox1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.llLog, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.llZeitVormHerunterfahren, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 5, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(678, 440)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmdSchließen
        '
        Me.cmdSchließen.Location = New System.Drawing.Point(542, 401)
        Me.cmdSchließen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSchließen.Name = "cmdSchließen"
        Me.cmdSchließen.Size = New System.Drawing.Size(122, 28)
        Me.cmdSchließen.TabIndex = 1
        Me.cmdSchließen.Text = "&Schließen"
        Me.cmdSchließen.UseVisualStyleBackColor = True
        '
        'lstPlaene
        '
        Me.lstPlaene.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlaene.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lstPlaene.FormattingEnabled = True
        Me.lstPlaene.ItemHeight = 17
        Me.lstPlaene.Location = New System.Drawing.Point(6, 6)
        Me.lstPlaene.Margin = New System.Windows.Forms.Padding(2)
        Me.lstPlaene.Name = "lstPlaene"
        Me.lstPlaene.Size = New System.Drawing.Size(184, 361)
        Me.lstPlaene.Sorted = True
        Me.lstPlaene.TabIndex = 0
        '
        'rtfBox1
        '
        Me.rtfBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtfBox1.Location = New System.Drawing.Point(211, 6)
        Me.rtfBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.rtfBox1.Name = "rtfBox1"
        Me.rtfBox1.ReadOnly = True
        Me.rtfBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.rtfBox1.Size = New System.Drawing.Size(310, 366)
        Me.rtfBox1.TabIndex = 6
        Me.rtfBox1.Text = ""
        '
        'llLog
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.llLog, 3)
        Me.llLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llLog.Location = New System.Drawing.Point(7, 399)
        Me.llLog.Name = "llLog"
        Me.llLog.Size = New System.Drawing.Size(513, 37)
        Me.llLog.TabIndex = 7
        Me.llLog.TabStop = True
        Me.llLog.Text = "Protokoll  anzeigen"
        '
        'llZeitVormHerunterfahren
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.llZeitVormHerunterfahren, 3)
        Me.llZeitVormHerunterfahren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llZeitVormHerunterfahren.Location = New System.Drawing.Point(7, 374)
        Me.llZeitVormHerunterfahren.Name = "llZeitVormHerunterfahren"
        Me.llZeitVormHerunterfahren.Size = New System.Drawing.Size(513, 25)
        Me.llZeitVormHerunterfahren.TabIndex = 8
        Me.llZeitVormHerunterfahren.TabStop = True
        Me.llZeitVormHerunterfahren.Text = "Zeit vor dem Herunterfahren festlegen"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Wheat
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdNeu)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdDeaktivieren)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdBearbeiten)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdUmbennen)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdLöschen)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(540, 4)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(130, 370)
        Me.FlowLayoutPanel1.TabIndex = 9
        '
        'cmdNeu
        '
        Me.cmdNeu.Location = New System.Drawing.Point(2, 2)
        Me.cmdNeu.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(122, 28)
        Me.cmdNeu.TabIndex = 3
        Me.cmdNeu.Text = "&Neu"
        Me.cmdNeu.UseVisualStyleBackColor = True
        '
        'cmdDeaktivieren
        '
        Me.cmdDeaktivieren.Enabled = False
        Me.cmdDeaktivieren.Location = New System.Drawing.Point(2, 34)
        Me.cmdDeaktivieren.Margin = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.cmdDeaktivieren.Name = "cmdDeaktivieren"
        Me.cmdDeaktivieren.Size = New System.Drawing.Size(122, 28)
        Me.cmdDeaktivieren.TabIndex = 2
        Me.cmdDeaktivieren.Text = "De&aktivieren"
        Me.cmdDeaktivieren.UseVisualStyleBackColor = True
        '
        'cmdBearbeiten
        '
        Me.cmdBearbeiten.Location = New System.Drawing.Point(2, 74)
        Me.cmdBearbeiten.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdBearbeiten.Name = "cmdBearbeiten"
        Me.cmdBearbeiten.Size = New System.Drawing.Size(122, 28)
        Me.cmdBearbeiten.TabIndex = 5
        Me.cmdBearbeiten.Text = "&Bearbeiten"
        Me.cmdBearbeiten.UseVisualStyleBackColor = True
        '
        'cmdUmbennen
        '
        Me.cmdUmbennen.Location = New System.Drawing.Point(2, 106)
        Me.cmdUmbennen.Margin = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.cmdUmbennen.Name = "cmdUmbennen"
        Me.cmdUmbennen.Size = New System.Drawing.Size(122, 28)
        Me.cmdUmbennen.TabIndex = 5
        Me.cmdUmbennen.Text = "&Umbennen"
        Me.cmdUmbennen.UseVisualStyleBackColor = True
        '
        'cmdLöschen
        '
        Me.cmdLöschen.Enabled = False
        Me.cmdLöschen.Location = New System.Drawing.Point(2, 146)
        Me.cmdLöschen.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdLöschen.Name = "cmdLöschen"
        Me.cmdLöschen.Size = New System.Drawing.Size(122, 28)
        Me.cmdLöschen.TabIndex = 4
        Me.cmdLöschen.Text = "&Löschen"
        Me.cmdLöschen.UseVisualStyleBackColor = True
        '
        'frmZeitplanUebrblick
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(678, 440)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmZeitplanUebrblick"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zeitpläne"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lstPlaene As ListBox
    Friend WithEvents cmdSchließen As Button
    Friend WithEvents cmdDeaktivieren As Button
    Friend WithEvents cmdNeu As Button
    Friend WithEvents cmdLöschen As Button
    Friend WithEvents cmdBearbeiten As Button
    Friend WithEvents rtfBox1 As RichTextBox
    Friend WithEvents cmdUmbennen As Button
    Friend WithEvents llLog As LinkLabel
    Friend WithEvents llZeitVormHerunterfahren As LinkLabel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
End Class
