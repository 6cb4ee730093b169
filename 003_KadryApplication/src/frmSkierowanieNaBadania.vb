' Dialog that gathers the settings for a referral to medical examinations and, on OK, copies them
' into the caller's Parameters table before closing. Picking a template in dsWzor refills the type
' list and switches which fields are enabled. Picking a type then preselects the examination kind.
Imports Lanlerix.Controls
Public Class frmSkierowanieNaBadania
    ''' <summary>
    ''' Must be assigned by the caller before OK is clicked. Hashtable.Add throws on a key that is
    ''' already present, so the same table cannot be filled twice.
    ''' </summary>
    Public Parameters As Hashtable

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Combo choices are stored as indexes, except s2, which stores the shown text of
        ' cmbBadanie.
        Parameters.Add("wzor", dsWzor.SelectedIndex)
        Parameters.Add("s1", cmbTyp.SelectedIndex)
        Parameters.Add("s2", cmbBadanie.Text)
        Parameters.Add("s3", cmbOrzeczenie.SelectedIndex)
        Parameters.Add("s4", txtStanowisko.Text)
        Parameters.Add("s5", txtStanowiskoOpis.Text)

        Parameters.Add("c1", dstxtczynniki1.Text)
        Parameters.Add("c2", dstxtczynniki2.Text)
        Parameters.Add("c3", dstxtczynniki3.Text)
        Parameters.Add("c4", dstxtczynniki4.Text)
        Parameters.Add("c5", dstxtczynniki5.Text)
        Parameters.Add("c_suma", dsCzynnikiIle.Text)
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSkierowanieNaBadania_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The template is set first because its handler fills cmbTyp and cmbBadanie, which the
        ' indexes below depend on. Setting cmbTyp to 1 then selects cmbBadanie index 0.
        dsWzor.SelectedIndex = 0
        cmbBadanie.SelectedIndex = 0
        cmbOrzeczenie.SelectedIndex = 0
        cmbTyp.SelectedIndex = 1
    End Sub

    Private Sub dsWzor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dsWzor.SelectedIndexChanged
        cmbTyp.Items.Clear()
        ' Template 1 leaves cmbBadanie's items unchanged.
        Select Case dsWzor.SelectedIndex
            Case 0 'nowy wzór
                cmbTyp.Items.Add("Zatrudniony")
                cmbTyp.Items.Add("podejmujący pracę")
                cmbOrzeczenie.Enabled = False

                cmbBadanie.Items.Clear()
                cmbBadanie.Items.Add("wstępne")
                cmbBadanie.Items.Add("okresowe")
                cmbBadanie.Items.Add("kontrolne")

                dstxtczynniki1.Enabled = True
                dstxtczynniki2.Enabled = True
                dstxtczynniki3.Enabled = True
                dstxtczynniki4.Enabled = True
                dstxtczynniki5.Enabled = True

            Case 1 'stary wzór
                cmbTyp.Items.Add("Zatrudniony")
                cmbTyp.Items.Add("Zatrudniany")
                cmbOrzeczenie.Enabled = True

                dstxtczynniki1.Enabled = False
                dstxtczynniki2.Enabled = False
                dstxtczynniki3.Enabled = False
                dstxtczynniki4.Enabled = False
                dstxtczynniki5.Enabled = False

        End Select

    End Sub

    Private Sub cmbTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTyp.SelectedIndexChanged
        ' For example, index 0 ("Zatrudniony") selects cmbBadanie index 1, which is "okresowe"
        ' under template 0. The Clear in the template handler sets the index to -1, which matches
        ' no case.
        Select Case cmbTyp.SelectedIndex
            Case 0 'zatrudniony
                cmbBadanie.SelectedIndex = 1
            Case 1 'podejmujacy prace
                cmbBadanie.SelectedIndex = 0
        End Select
    End Sub
End Class
