' Stand-in for the Crownwood Magic library (Crownwood.Magic.Common): only what the program calls.
Namespace Crownwood.Magic.Common
    Public Enum VisualStyle
        IDE = 0
        Plain = 1
    End Enum
End Namespace
