''' <summary>
''' Holds the loading flag and turns minutes into 5-minute slot flags.
''' </summary>
Module utilityLoading

    Public FattoLoading As Boolean = False

    '###########################
    'FUNZIONE CHE CONVERTE IN BOOLEAN PER LA GRIGLIA INTRATTAMENTI
    '###########################
    Friend Function ConvertAppToArray(ByVal minutiApp As Integer) As Boolean()

        Dim utilArratto(288) As Boolean

        Dim i As Integer = 0
        ' Partial blocks round up: 12 minutes marks slots 0 to 2, and 0 marks none.
        Do Until minutiApp <= 0
            utilArratto(i) = True
            minutiApp -= 5
            i += 1
        Loop

        Return utilArratto

    End Function

End Module
