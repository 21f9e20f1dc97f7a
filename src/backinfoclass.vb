''' <summary>
''' Fetches a table, raises backstr with its first row's title if that isn't null, then backtb with
''' the table, and silently swallows exceptions.
''' </summary>
Public Class backinfoclass
    Public Event backstr(ByVal str As String)
    Public Event backtb(ByVal tb As DataTable)

    Public Sub start()

        Try


            Dim dt As DataTable = Module1.web.myclient.newstableGet(False)
            If dt.Rows.Count > 0 Then

                If Not IsDBNull(dt.Rows(0)("title")) Then
                    RaiseEvent backstr(CStr(dt.Rows(0)("title")))
                End If
            End If
            ' Raised even for an empty table, but skipped if any earlier step threw.
            RaiseEvent backtb(dt)
        Catch ex As Exception
        End Try

    End Sub
End Class
