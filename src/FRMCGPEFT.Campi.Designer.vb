Partial Class FRMCGPEFT
    Inherits SytaVan.FRM__CHIL
  
    Public WithEvents edDatregpn As SytaVan.NTSTextBoxData
    Public WithEvents pnPercentuali As SytaVan.NTSPanel
End Class
