Imports System.ServiceProcess
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevComponents.DotNetBar

Partial Public Class main
    Inherits System.Windows.Forms.Form
    Implements import.importDelegate, LicenciasNet.frmRegistro.frmRegistroDelegate, LicenciasNet.frmRegistroEN.frmRegistroENDelegate
    Implements preferencias.uiCultureChangeDelegate
    Implements alertViewForm.alertViewFormDelegate

End Class
