Imports KadryApplication.Controls
Partial Class frmKreatorZusDeklaracje
 Inherits BaseKreator

 'Form overrides dispose to clean up the component list.
 Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
     If disposing Then
         If Not (components Is Nothing) Then
             components.Dispose()
         End If
     End If
     MyBase.Dispose(disposing)
 End Sub

 'Required by the Windows Form Designer
 Private components As System.ComponentModel.IContainer

 Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
 'NOTE: The following procedure is required by the Windows Form Designer
 'It can be modified using the Windows Form Designer.  
 'Do not modify it using the code editor.
 <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
     Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmKreatorZusDeklaracje))
     Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
     Me.Panel1.SuspendLayout()
     Me.panelHeader.SuspendLayout()
     Me.PanelInfo.SuspendLayout()
     Me.SuspendLayout()
     '
     'Panel1
     '
     Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.LinkLabel1})
     Me.Panel1.Location = New System.Drawing.Point(0, 404)
     Me.Panel1.Size = New System.Drawing.Size(650, 34)
     Me.Panel1.Visible = True
     '
     'chkShow1
     '
     Me.chkShow1.Location = New System.Drawing.Point(120, 382)
     Me.chkShow1.Visible = True
     '
     'lblStep
     '
     Me.lblStep.Visible = True
     '
     'panelHeader
     '
     Me.panelHeader.Size = New System.Drawing.Size(650, 52)
     '
     'lblHeaderMessage
     '
     Me.lblHeaderMessage.Visible = True
     '
     'lblInfoMsg
     '
     Me.lblInfoMsg.Size = New System.Drawing.Size(700, 58)
     Me.lblInfoMsg.Visible = True
     '
     'PictureBox2
     '
     Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Bitmap)
     Me.PictureBox2.Visible = True
     '
     'PanelInfo
     '
     Me.PanelInfo.Location = New System.Drawing.Point(0, 336)
     Me.PanelInfo.Size = New System.Drawing.Size(650, 68)
     '
     'cmdNext
     '
     Me.cmdNext.Location = New System.Drawing.Point(414, 6)
     Me.cmdNext.Visible = True
     '
     'cmdBack
     '
     Me.cmdBack.Location = New System.Drawing.Point(286, 6)
     Me.cmdBack.Visible = True
     '
     'cmdAnuluj
     '
     Me.cmdAnuluj.Location = New System.Drawing.Point(542, 6)
     Me.cmdAnuluj.Visible = True
     '
     'LinkLabel1
     '
     Me.LinkLabel1.Location = New System.Drawing.Point(16, 8)
     Me.LinkLabel1.Name = "LinkLabel1"
     Me.LinkLabel1.Size = New System.Drawing.Size(152, 16)
     Me.LinkLabel1.TabIndex = 3
     Me.LinkLabel1.TabStop = True
     Me.LinkLabel1.Text = "Usuń poprzednie deklaracje"
     '
     'frmKreatorZusDeklaracje
     '
     Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
     Me.ClientSize = New System.Drawing.Size(650, 438)
     Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkShow1, Me.panelHeader, Me.PanelInfo, Me.Panel1})
     Me.Name = "frmKreatorZusDeklaracje"
     Me.Panel1.ResumeLayout(False)
     Me.panelHeader.ResumeLayout(False)
     Me.PanelInfo.ResumeLayout(False)
     Me.ResumeLayout(False)

 End Sub
End Class
