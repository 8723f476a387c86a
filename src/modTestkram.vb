Imports Selverix.modInterface

''' <summary>
''' Holds two procedures that each enumerate one collection, English captions or reader settings
''' items, with empty loop bodies.
''' </summary>
Module modTestkram
    Public Sub dump_english_captions()

        'bis v401 a
        For Each item As KeyValuePair(Of String, String) In captionTable_english

        Next

        'bis v401 e
    End Sub

    Public Sub dumpReaderSettings()
        ' Declared before the loop, so once the loop ends it keeps the last item enumerated.
        Dim myParameter As CParameter
        For Each myParameter In myReaderSettings.Items
        Next
    End Sub

End Module
