Imports TalriZo


Partial Public Class frmDeviceBCU560
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iSetLanguage 'definiert SetLanguage


#Region "Geräteparameter"

#End Region

#Region "Passwortverwaltung"
#End Region

#Region "Adressierungsparameter"
#End Region

#Region "Bedienelementfunktionen"
#End Region

#Region "BCU-Statistik"


#End Region
End Class
