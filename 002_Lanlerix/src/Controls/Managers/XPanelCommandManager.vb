' Fills an XPanelCommand with commands read from one named section of an ini-style file. Each
' "name=value" entry becomes one command, and the section's first comment, if any, becomes the
' panel caption. The panel is cleared and repainted on every call, so an empty or missing section
' leaves it blank.
Imports Crownwood.Magic.Common
Imports Lanlerix.Common.Xml
Imports System.Collections.Specialized
Imports Lanlerix.Controls.Managers


Namespace Controls.Managers
    Public Class XPanelCommandManager

        Public Sub PanelShowSection(ByVal XpPanel As XPanelCommand, ByVal XmlFileName As String, ByVal SectionName As String)
            XpPanel.Commands.Clear()

            ' An empty section name shows an empty panel without opening the file.
            If SectionName = "" Then
                XpPanel.Invalidate()
                Exit Sub
            End If

            Dim ini As New IniFileReader(XmlFileName)
            Dim tmpstrc As StringCollection
            Dim tmpstr() As String

            tmpstrc = ini.AllItemsInSection(SectionName)
            Dim cmdtype As Integer

            ' A null collection means the section could not be read, so the panel stays empty.
            If tmpstrc Is Nothing Then
                XpPanel.Invalidate()
                Exit Sub
            End If

            For i As Integer = 0 To tmpstrc.Count - 1

                ' Only the text between the first and second "=" is kept as the command's value;
                ' entries with no value are skipped.
                tmpstr = tmpstrc(i).Split("=")
                If tmpstr.Length < 2 OrElse tmpstr(1) = "" Then Continue For

                Select Case tmpstr(1).Substring(0, 1).ToUpper
                    Case "H"
                        cmdtype = 2
                    Case "F"
                        cmdtype = 1
                    Case Else
                        cmdtype = 0
                End Select

                XpPanel.Commands.Add(tmpstr(0), tmpstr(1), Nothing, True, True)
                'tmptr(0)=nazwa komendy, tmpstr(1)=typ komendy, type_Command = command

            Next

            ' The first comment line in the section becomes the panel caption; otherwise the
            ' caption is left as it was.
            If ini.GetIniComments(SectionName).Count > 0 Then XpPanel.CaptionText = ini.GetIniComments(SectionName)(0)
            XpPanel.Invalidate()
        End Sub


    End Class

End Namespace
