Imports Xunit
Imports KadryApplication

Public Class WydrukiTests

    ' The print catalogue (F:wydruki): frmXML on Kadryprints.xml builds its tree of sections under
    ' the top-level captions; each section's parent index comes from the file as text.
    <Fact>
    Public Sub PrintCatalogueBuildsItsTree()
        Dim f As New frmXML("Kadryprints.xml", "Wydruki")
        Try
            f.Execute("show")
            Dim top As Windows.Forms.TreeNodeCollection = CType(f.Controls.Find("TreeView1", True)(0), Windows.Forms.TreeView).Nodes
            Assert.True(top.Count >= 6)
            Assert.Equal("Ulubione", top(0).Nodes(0).Text)
            Assert.True(top(1).Nodes.Count > 10)
            ' The first section is shown in the list.
            Assert.True(CType(f.Controls.Find("ListView1", True)(0), Windows.Forms.ListView).Items.Count > 0)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Every print name the catalogue lists is a template to edit ("WD:"), is renamed by
    ' modMain.PrintStart or has a printout class in Base.GetClassForPrint, so a double-click
    ' never ends in "Brak definicji".
    <Fact>
    Public Sub EveryCataloguePrintHasAClass()
        Dim d As New Xml.XmlDocument
        d.Load("Kadryprints.xml")
        Dim m As Reflection.MethodInfo = GetType(Lanlerix.Kadry.Wydruki.Base).GetMethod("GetClassForPrint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim b As New Lanlerix.Kadry.Wydruki.Base
        Dim renamed() As String = {"raporty.1", "wydruk", "wzory.dokumentow.rtf", "umowa.zlecenie.rachunek.all"}
        Dim missing As New List(Of String)
        For Each n As Xml.XmlElement In d.SelectNodes("//section[@name!='headers']/item")
            Dim name As String = n.GetAttribute("value")
            If Not name.StartsWith("WD:") AndAlso Array.IndexOf(renamed, name) < 0 AndAlso m.Invoke(b, {name}) Is Nothing Then missing.Add(name)
        Next
        Assert.Empty(missing)
    End Sub
End Class
