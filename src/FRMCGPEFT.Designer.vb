Partial Class FRMCGPEFT
    Inherits FRM__CHIL
#Region "Codice generato da Progettazione Windows Form"

    Public WithEvents lbPrpercomp As SytaVan.NTSLabel
    Public WithEvents lbPerrite As SytaVan.NTSLabel
    Public WithEvents lbPercomp As SytaVan.NTSLabel
    Public WithEvents lbRitenut As SytaVan.NTSLabel
    Public WithEvents lb7quopro As SytaVan.NTSLabel
    Public WithEvents lbNettoimp As SytaVan.NTSLabel
    Public WithEvents lbCompens As SytaVan.NTSLabel
    Public WithEvents ed7noncon As SytaVan.NTSTextBoxNum
    Public WithEvents lb7noncon As SytaVan.NTSLabel
    Public WithEvents lbNonsoggiva As SytaVan.NTSLabel
    Public WithEvents lbNonsogg As SytaVan.NTSLabel
    Public WithEvents edNonsoggiva As SytaVan.NTSTextBoxNum
    Public WithEvents edNonsogg As SytaVan.NTSTextBoxNum
    Public WithEvents lbIva As SytaVan.NTSLabel
    Public WithEvents lb7totfat As SytaVan.NTSLabel
    Public WithEvents edIva As SytaVan.NTSTextBoxNum
    Public WithEvents lbTotdoc As SytaVan.NTSLabel
    Public WithEvents lbPrritenutper As SytaVan.NTSLabel
    Public WithEvents lbPrritenutdit As SytaVan.NTSLabel

    Public WithEvents lbAltriprev As SytaVan.NTSLabel
    Public WithEvents edTotdoc As SytaVan.NTSTextBoxNum
    Public WithEvents edPrritenutper As SytaVan.NTSTextBoxNum
    Public WithEvents edPrritenutdit As SytaVan.NTSTextBoxNum
    Public WithEvents edAltriprev As SytaVan.NTSTextBoxNum
    Public WithEvents edRitenut As SytaVan.NTSTextBoxNum
    Public WithEvents ed7quopro As SytaVan.NTSTextBoxNum
    Public WithEvents edNettoimp As SytaVan.NTSTextBoxNum
    Public WithEvents edCompens As SytaVan.NTSTextBoxNum
    Public WithEvents ed7totfat As SytaVan.NTSTextBoxNum
    Public WithEvents pnAltrimportiDx As SytaVan.NTSPanel
    Public WithEvents pnAltrimportiSx As SytaVan.NTSPanel

    Public WithEvents ed7regsos As SytaVan.NTSTextBoxNum
    Public WithEvents ed7ritsos As SytaVan.NTSTextBoxNum
    Public WithEvents lb7regsosLabel As SytaVan.NTSLabel
    Public WithEvents lb7regtraLabel As SytaVan.NTSLabel
    Public WithEvents lb7altsomLabel As SytaVan.NTSLabel
    Public WithEvents ed7regtra As SytaVan.NTSTextBoxNum
    Public WithEvents ed7altsom As SytaVan.NTSTextBoxNum
    Public WithEvents lb7impenpLabel As SytaVan.NTSLabel
    Public WithEvents lb7ritsosLabel As SytaVan.NTSLabel
    Public WithEvents ed7impenp As SytaVan.NTSTextBoxNum
    Public WithEvents fmGla As SytaVan.NTSGroupBox
    Public WithEvents fmNotule As SytaVan.NTSGroupBox
    Public WithEvents ckRicfatt As SytaVan.NTSCheckBox
    Public WithEvents ckAvvparc As SytaVan.NTSCheckBox
    Public WithEvents ed7ritpre As SytaVan.NTSTextBoxNum
    Public WithEvents lb7ritpreLabel As SytaVan.NTSLabel
    Public WithEvents lb7impoprLabel As SytaVan.NTSLabel
    Public WithEvents ed7impopr As SytaVan.NTSTextBoxNum
    Public WithEvents lb7datnotLabel As SytaVan.NTSLabel
    Public WithEvents lbNotulaLabel As SytaVan.NTSLabel
    Public WithEvents ed7datnot As SytaVan.NTSTextBoxData
    Public WithEvents ed7numnot As SytaVan.NTSTextBoxNum
    Public WithEvents ed7alfnot As SytaVan.NTSTextBoxStr
    Public WithEvents ed7alipre As SytaVan.NTSTextBoxNum
    Public WithEvents ed7imppre As SytaVan.NTSTextBoxNum
    Public WithEvents ed7finatt As SytaVan.NTSTextBoxData
    Public WithEvents ed7inatt As SytaVan.NTSTextBoxData
    Public WithEvents lb7alipreLabel As SytaVan.NTSLabel
    Public WithEvents lb7imppreLabel As SytaVan.NTSLabel
    Public WithEvents lb7finattLabel As SytaVan.NTSLabel
    Public WithEvents lb7inattLabel As SytaVan.NTSLabel
    Public WithEvents cb7codass As SytaVan.NTSComboBox
    Public WithEvents lb7codassLabel As SytaVan.NTSLabel
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents cmdIncassi As SytaVan.NTSButton
    Public WithEvents lbPagamentoLabel As SytaVan.NTSLabel
    Public WithEvents fmPagamento As SytaVan.NTSGroupBox
    Public WithEvents edRitpreperpag As SytaVan.NTSTextBoxNum
    Public WithEvents edRitpreperpagLabel As SytaVan.NTSLabel
    Public WithEvents edRitpreditpag As SytaVan.NTSTextBoxNum
    Public WithEvents edRitpreditpagLabel As SytaVan.NTSLabel
    Public WithEvents edImppag As SytaVan.NTSTextBoxNum
    Public WithEvents edImppagLabel As SytaVan.NTSLabel
    Public WithEvents edRitpag As SytaVan.NTSTextBoxNum
    Public WithEvents edRitpagLabel As SytaVan.NTSLabel
    Public WithEvents edDatPag As SytaVan.NTSTextBoxData

    Public WithEvents lbDatPagLabel As SytaVan.NTSLabel
    Public WithEvents pnDatiFattura As SytaVan.NTSPanel
    Public WithEvents cmdRicalcola As SytaVan.NTSButton
    Public WithEvents fmRegcg As SytaVan.NTSGroupBox
    Public WithEvents edNumregpn As SytaVan.NTSTextBoxNum
#End Region
End Class
