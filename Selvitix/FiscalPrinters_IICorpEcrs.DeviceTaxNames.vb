Partial Public Class FiscalPrinters_IICorpEcrs

    ' Índices de DevTaxNameSTR: 0 exento, 1 a 5 las tasas.
    Friend Enum DeviceTaxNames
        TaxExempt
        Tax1
        Tax2
        Tax3
        Tax4
        Tax5
    End Enum

End Class
