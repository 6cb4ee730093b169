Partial Class frmNFZ
    Inherits KadryApplication.Controls.BaseForm

#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dsNazwiskoImie As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsTelefon As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstNFZ As System.Windows.Forms.ListBox
    Friend WithEvents XPanelCommand2 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dsNrExportu As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dsMiesiac As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dsROk As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dsNazwiskoImie = New Lanlerix.Controls.dsTextBox
        Me.dsTelefon = New Lanlerix.Controls.dsTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstNFZ = New System.Windows.Forms.ListBox
        Me.XPanelCommand2 = New Lanlerix.Controls.XPanelCommand
        Me.Label1 = New System.Windows.Forms.Label
        Me.dsNrExportu = New Lanlerix.Controls.dsTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dsMiesiac = New Lanlerix.Controls.dsTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dsROk = New Lanlerix.Controls.dsTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 372)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nazwisko i imię:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 396)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Telefon:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 348)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Osoba sporządzająca:"
        '
        'dsNazwiskoImie
        '
        Me.dsNazwiskoImie.AutoCompleteItems = Nothing
        Me.dsNazwiskoImie.BackColor = System.Drawing.Color.White
        Me.dsNazwiskoImie.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNazwiskoImie.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNazwiskoImie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNazwiskoImie.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNazwiskoImie.EditMode = True
        Me.dsNazwiskoImie.ErrorMessage = ""
        Me.dsNazwiskoImie.Location = New System.Drawing.Point(176, 372)
        Me.dsNazwiskoImie.Name = "dsNazwiskoImie"
        Me.dsNazwiskoImie.Size = New System.Drawing.Size(240, 20)
        Me.dsNazwiskoImie.TabIndex = 4
        Me.dsNazwiskoImie.Text = ""
        Me.dsNazwiskoImie.Type = GetType(String)
        '
        'dsTelefon
        '
        Me.dsTelefon.AutoCompleteItems = Nothing
        Me.dsTelefon.BackColor = System.Drawing.Color.White
        Me.dsTelefon.BorderColorActive = System.Drawing.Color.Blue
        Me.dsTelefon.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsTelefon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsTelefon.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsTelefon.EditMode = True
        Me.dsTelefon.ErrorMessage = ""
        Me.dsTelefon.Location = New System.Drawing.Point(176, 396)
        Me.dsTelefon.Name = "dsTelefon"
        Me.dsTelefon.Size = New System.Drawing.Size(240, 20)
        Me.dsTelefon.TabIndex = 5
        Me.dsTelefon.Text = ""
        Me.dsTelefon.Type = GetType(String)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "NFZ do którego kierujemy zestawienie:"
        '
        'lstNFZ
        '
        Me.lstNFZ.Location = New System.Drawing.Point(32, 140)
        Me.lstNFZ.Name = "lstNFZ"
        Me.lstNFZ.Size = New System.Drawing.Size(384, 199)
        Me.lstNFZ.TabIndex = 3
        '
        'XPanelCommand2
        '
        Me.XPanelCommand2.BackColor = System.Drawing.Color.Transparent
        Me.XPanelCommand2.CanToggle = False
        Me.XPanelCommand2.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanelCommand2.CaptionLeftColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionRightColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanelCommand2.CaptionStyle = Lanlerix.Controls.XPanel.CaptionStyleEnum.Flat
        Me.XPanelCommand2.CaptionText = "Generuj zestawienie"
        Me.XPanelCommand2.CommandFont = New System.Drawing.Font("Verdana", 7.0!)
        Me.XPanelCommand2.CurrentIndex = 0
        Me.XPanelCommand2.DockPadding.Top = 25
        Me.XPanelCommand2.ExpandAtLoad = True
        Me.XPanelCommand2.Location = New System.Drawing.Point(448, 64)
        Me.XPanelCommand2.Name = "XPanelCommand2"
        Me.XPanelCommand2.PaneBottomRightColor = System.Drawing.Color.White
        Me.XPanelCommand2.PaneOutlineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanelCommand2.PaneTopLeftColor = System.Drawing.Color.White
        Me.XPanelCommand2.ShowTooltips = True
        Me.XPanelCommand2.Size = New System.Drawing.Size(224, 33)
        Me.XPanelCommand2.TabIndex = 20
        Me.XPanelCommand2.TooltipText = Nothing
        Me.XPanelCommand2.WaterMark = Nothing
        Me.XPanelCommand2.WaterMarkSize = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 428)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Zestawienie elektroniczne"
        '
        'dsNrExportu
        '
        Me.dsNrExportu.AutoCompleteItems = Nothing
        Me.dsNrExportu.BackColor = System.Drawing.Color.White
        Me.dsNrExportu.BorderColorActive = System.Drawing.Color.Blue
        Me.dsNrExportu.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsNrExportu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsNrExportu.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsNrExportu.EditMode = True
        Me.dsNrExportu.ErrorMessage = ""
        Me.dsNrExportu.Location = New System.Drawing.Point(176, 452)
        Me.dsNrExportu.Name = "dsNrExportu"
        Me.dsNrExportu.Size = New System.Drawing.Size(64, 20)
        Me.dsNrExportu.TabIndex = 6
        Me.dsNrExportu.Text = "1"
        Me.dsNrExportu.Type = GetType(Long)
        Me.dsNrExportu.Value = CType(1, Long)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(40, 452)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 16)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Numer exportu:"
        '
        'dsMiesiac
        '
        Me.dsMiesiac.AutoCompleteItems = Nothing
        Me.dsMiesiac.BackColor = System.Drawing.Color.White
        Me.dsMiesiac.BorderColorActive = System.Drawing.Color.Blue
        Me.dsMiesiac.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsMiesiac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsMiesiac.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsMiesiac.EditMode = True
        Me.dsMiesiac.ErrorMessage = ""
        Me.dsMiesiac.Location = New System.Drawing.Point(176, 60)
        Me.dsMiesiac.Name = "dsMiesiac"
        Me.dsMiesiac.Size = New System.Drawing.Size(64, 20)
        Me.dsMiesiac.TabIndex = 1
        Me.dsMiesiac.Text = "1"
        Me.dsMiesiac.Type = GetType(Long)
        Me.dsMiesiac.Value = CType(1, Long)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(40, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 16)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Miesiąc:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Za okres"
        '
        'dsROk
        '
        Me.dsROk.AutoCompleteItems = Nothing
        Me.dsROk.BackColor = System.Drawing.Color.White
        Me.dsROk.BorderColorActive = System.Drawing.Color.Blue
        Me.dsROk.BorderColorInactive = System.Drawing.Color.CornflowerBlue
        Me.dsROk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dsROk.CommandMode = Lanlerix.Controls.dsTextBox.enCommandMode.None
        Me.dsROk.EditMode = True
        Me.dsROk.ErrorMessage = ""
        Me.dsROk.Location = New System.Drawing.Point(176, 84)
        Me.dsROk.Name = "dsROk"
        Me.dsROk.Size = New System.Drawing.Size(64, 20)
        Me.dsROk.TabIndex = 2
        Me.dsROk.Text = "1"
        Me.dsROk.Type = GetType(Long)
        Me.dsROk.Value = CType(1, Long)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(40, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Rok:"
        '
        'frmNFZ
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(706, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dsROk, Me.Label9, Me.dsMiesiac, Me.Label7, Me.Label8, Me.dsNrExportu, Me.Label6, Me.Label1, Me.XPanelCommand2, Me.lstNFZ, Me.Label5, Me.dsTelefon, Me.dsNazwiskoImie, Me.Label4, Me.Label3, Me.Label2})
        Me.Name = "frmNFZ"
        Me.Text = "NFZ"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
