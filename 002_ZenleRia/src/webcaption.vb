''' <summary>
''' WebCaptionRead has an empty Try block and performs no work.
''' </summary>
Module webcaption
    Public Sub WebCaptionRead()
        Try

        Catch ex As Exception

        End Try
    End Sub
End Module
