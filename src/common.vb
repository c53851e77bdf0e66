Module common
    'Imposta lo stile da utilizzare per l'elenco dei tipi di sito
    Public TipoSito As Int16 = 0
    'Imposta se è il primo caricamento della Pagina Statale
    Public PrimaVolta As Boolean
    'Defaults the pagina MAP
    Public paginaMAP As String
    Public FileKML As String
    'Numero Processo di riferimento per il Permesso di Costruire
    Public Processo As String
    'Indirizzo dell'amministratore del sito
    Public Email As String
    '------------------------------------------------------------------------------------------
    Public Function DG_GetTempPath() As String
        '------------------------------------------------------------------------------------------
        ' Restituisce alla funzione la directory dei files temporanei
        '------------------------------------------------------------------------------------------
        Dim n As Int16
        Dim m As Int16
        Dim L As Int16
        Dim k As String
        ' ------ trova l'ultimo \ + 1
        m = 0
        L = Len(My.Application.Info.DirectoryPath)
        For n = L To 1 Step -1
            If Mid(My.Application.Info.DirectoryPath, n, 1) = "\" Then
                m = n
                ' Setting n to 1 ends the loop after this pass, so m holds the last backslash, not
                ' an earlier one.
                n = 1
            End If
        Next n
        k = ""
        ' For example, "C:\App\bin" gives "C:\App\temp\". With no backslash, the result stays
        ' empty. This only builds the path and does not create the folder.
        If m > 0 Then k = Left(My.Application.Info.DirectoryPath, m) & "temp\"

        DG_GetTempPath = k
    End Function
End Module
