Imports Kadry.BLKartoteka
Imports KadryWydruki
Imports MagicLibrary.MagicTypes


Partial Public Class frmKreatorPlacPrac
    Inherits Global.KadryApplication.Controls.BaseKreator

#Region "Dim"
#End Region


End Class
