Public Module Enumeratori
    ''' <summary>Indici di Dizionario.txt usati nel report PDF.</summary>
    Public Enum StringheTesto
        Statistic = 102
        Redatto = 4000
        Verificato = 4001
        Approvato = 4002
        Documento_generato = 4003
    End Enum
End Module
