' Shows an about window whose title and version labels come from the entry assembly. On Load,
' GetAssemblyAttributes builds an AssemblyAttributes record. It cuts the name and version from the
' assembly's full name, then fills the other text fields by matching each custom attribute's type
' name. Only Title and Version reach the window.
Option Strict Off
Option Explicit On
Friend Class frmAboutBox
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A field for which no matching attribute is found stays Nothing, so a label set from it shows
    ''' empty text.
    ''' </summary>
    Private Structure AssemblyAttributes
        Public Name As String
        Public Title As String
        Public Description As String
        Public Product As String
        Public Version As String
        Public Company As String
        Public Copyright As String
        Public Trademark As String
    End Structure

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set title 
        Dim mAttr As AssemblyAttributes = GetAssemblyAttributes()
        lblTitle.Text = mAttr.Title
        lblVersion.Text = mAttr.Version

    End Sub

    Private Function GetAssemblyAttributes() As AssemblyAttributes

        Dim mAssemb As System.Reflection.Assembly
        Dim mAttributes() As Object
        Dim sParts() As String
        Try
            mAssemb = System.Reflection.Assembly.GetEntryAssembly
            With GetAssemblyAttributes
                ' The full name is a comma-separated list: the first part is the simple name, and
                ' the second reads "Version=" followed by the number, so splitting it on "=" gives
                ' the version.
                sParts = mAssemb.FullName.Split(","c)
                .Name = sParts(0)
                .Version = sParts(1).Split("="c)(1)


                ' Attributes are told apart by their full type name string and then cast to read
                ' their text; attributes of any other type are skipped.
                mAttributes = mAssemb.GetCustomAttributes(False)
                For i As Integer = 0 To mAttributes.Length - 1
                    Dim tmpType As String = mAttributes(i).GetType.ToString
                    Select Case tmpType
                        Case "System.Reflection.AssemblyCompanyAttribute"
                            Dim tmp As System.Reflection.AssemblyCompanyAttribute = CType(mAttributes(i), System.Reflection.AssemblyCompanyAttribute)
                            .Company = tmp.Company.ToString
                        Case "System.Reflection.AssemblyCopyrightAttribute"
                            Dim tmp As System.Reflection.AssemblyCopyrightAttribute = CType(mAttributes(i), System.Reflection.AssemblyCopyrightAttribute)
                            .Copyright = tmp.Copyright.ToString
                        Case "System.Reflection.AssemblyDescriptionAttribute"
                            Dim tmp As System.Reflection.AssemblyDescriptionAttribute = CType(mAttributes(i), System.Reflection.AssemblyDescriptionAttribute)
                            .Description = tmp.Description.ToString
                        Case "System.Reflection.AssemblyProductAttribute"
                            Dim tmp As System.Reflection.AssemblyProductAttribute = CType(mAttributes(i), System.Reflection.AssemblyProductAttribute)
                            .Product = tmp.Product.ToString
                        Case "System.Reflection.AssemblyTrademarkAttribute"
                            Dim tmp As System.Reflection.AssemblyTrademarkAttribute = CType(mAttributes(i), System.Reflection.AssemblyTrademarkAttribute)
                            .Trademark = tmp.Trademark.ToString
                        Case "System.Reflection.AssemblyTitleAttribute"
                            Dim tmp As System.Reflection.AssemblyTitleAttribute = CType(mAttributes(i), System.Reflection.AssemblyTitleAttribute)
                            .Title = tmp.Title.ToString
                    End Select
                Next
            End With
        Catch
            ' Any exception leaves the fields set so far, including when GetEntryAssembly returns
            ' Nothing because there is no managed entry point, and sets Name to an empty string.
            GetAssemblyAttributes.Name = ""

        End Try
    End Function
End Class
