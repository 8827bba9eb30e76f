' Loads a two-column XML table into a key-to-text lookup and answers by key. The constructor reads
' the file once, and item then works from memory, returning an empty string for a key that is
' missing or empty.
Namespace cokdil
Public Class diloku
    Private fHashTable As Hashtable
    Private fDil As String

    Sub New(ByVal p As String)
        If p <> "" Then
            Try
                Dim DS As DataSet
                fDil = p

                fHashTable = New Hashtable
                DS = New DataSet
                DS.ReadXml(fDil)

                If (DS.Tables(0).Rows.Count > 0) Then
                    For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
                        ' A key is written only while its stored value is missing or empty, so the
                        ' first non-empty value wins: for rows ("a","x") then ("a","y"), the
                        ' lookup keeps "x".
                        If (Len(fHashTable.Item(DS.Tables(0).Rows(i).Item(0).ToString)) = 0) Then
                            fHashTable.Item(DS.Tables(0).Rows(i).Item(0).ToString) = DS.Tables(0).Rows(i).Item(1).ToString
                        End If
                    Next
                End If
                DS.Dispose()

            Catch ex As Exception
                MsgBox("hata oluştu")
            End Try
        End If
    End Sub

    Public Function item(ByVal pKey As String) As String
        If (Len(fHashTable.Item(pKey)) > 0) Then
            Return CStr(fHashTable.Item(pKey))
        End If
        Return String.Empty
    End Function

End Class
End Namespace
