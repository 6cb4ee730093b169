<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPracWybor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstPrac As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstGrupa As System.Windows.Forms.ListBox
    Friend WithEvents lstFiltr As System.Windows.Forms.ListBox
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lstTypZawodowy As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lstPrac = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstGrupa = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstFiltr = New System.Windows.Forms.ListBox
        Me.btnCheck = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lstTypZawodowy = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnOK})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 522)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(688, 48)
        Me.Panel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(520, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(152, 32)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Anuluj"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(352, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(152, 32)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Wybierz"
        '
        'lstPrac
        '
        Me.lstPrac.CheckOnClick = True
        Me.lstPrac.Location = New System.Drawing.Point(312, 24)
        Me.lstPrac.Name = "lstPrac"
        Me.lstPrac.Size = New System.Drawing.Size(368, 454)
        Me.lstPrac.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(312, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Wybrane osoby (tylko zaznaczone):"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Kryterium typu:"
        '
        'lstGrupa
        '
        Me.lstGrupa.Location = New System.Drawing.Point(16, 24)
        Me.lstGrupa.Name = "lstGrupa"
        Me.lstGrupa.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstGrupa.Size = New System.Drawing.Size(280, 238)
        Me.lstGrupa.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 392)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Inne filtry:"
        '
        'lstFiltr
        '
        Me.lstFiltr.Location = New System.Drawing.Point(16, 408)
        Me.lstFiltr.Name = "lstFiltr"
        Me.lstFiltr.Size = New System.Drawing.Size(288, 95)
        Me.lstFiltr.TabIndex = 6
        '
        'btnCheck
        '
        Me.btnCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCheck.Location = New System.Drawing.Point(312, 492)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(184, 24)
        Me.btnCheck.TabIndex = 7
        Me.btnCheck.Text = "Zaznacz wszystkich"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(496, 492)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(184, 24)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Odznacz wszystkich"
        '
        'lstTypZawodowy
        '
        Me.lstTypZawodowy.Location = New System.Drawing.Point(16, 288)
        Me.lstTypZawodowy.Name = "lstTypZawodowy"
        Me.lstTypZawodowy.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstTypZawodowy.Size = New System.Drawing.Size(288, 95)
        Me.lstTypZawodowy.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 24)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Typ zawodowy:"
        '
        'frmPracWybor
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(688, 570)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstTypZawodowy, Me.Label4, Me.Button1, Me.btnCheck, Me.lstFiltr, Me.lstPrac, Me.Label3, Me.lstGrupa, Me.Label2, Me.Label1, Me.Panel1})
        Me.Name = "frmPracWybor"
        Me.Text = "Zaawansowany wybór pracowników"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
