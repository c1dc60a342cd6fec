''' <summary>
''' XORs text with a repeating key, writes each result as two hex digits, and reverses this; both
''' functions choose key characters by the same rule.
''' </summary>
Module encryption

    Public Function XORDecryption(ByVal CodeKey As String, ByVal DataIn As String) As String

        Try

            Dim i As Long
            Dim StoredKey As Integer
            Dim WordKey As Integer
            Dim Temp As String

            For i = 1 To Len(DataIn) / 2
                StoredKey = Val("&H" + Mid$(DataIn, 2 * i - 1, 2))
                ' Key index i Mod key length plus one starts at the second key character: key "ab"
                ' gives 'b' for i=1 and 'a' for i=2.
                WordKey = Asc(Mid$(CodeKey, i Mod Len(CodeKey) + 1, 1))
                Temp = Temp & Chr(StoredKey Xor WordKey)
            Next i

            XORDecryption = Temp

        Catch ex As Exception
            ErrorHandler("XORENCC")
        End Try

    End Function

    Public Function XOREncryption(ByVal CodeKey As String, ByVal DataIn As String) As String

        Try

            Dim i As Long
            Dim StoredKey As Integer
            Dim WordKey As Integer
            Dim Temp As String
            Dim FoundKey As Integer
            Dim Temp2 As String

            For i = 1 To Len(DataIn)
                StoredKey = Asc(Mid$(DataIn, i, 1))
                WordKey = Asc(Mid$(CodeKey, i Mod Len(CodeKey) + 1, 1))
                FoundKey = StoredKey Xor WordKey
                Temp2 = Hex(FoundKey)
                If Len(Temp2) = 1 Then
                    ' Pads values below 16 so decryption can read fixed two-digit pairs.
                    Temp2 = "0" & Temp2
                End If

                Temp = Temp & Temp2
            Next i

            XOREncryption = Temp

        Catch ex As Exception
            ' An empty key makes Mod divide by zero and ends up here.
            ErrorHandler("XORENCC")
        End Try

    End Function
End Module
