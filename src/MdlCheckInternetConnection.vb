' Returns True if a stream can be opened to the address in the ConnectionCheckAddress setting; any
' exception during the attempt returns False.
Imports System.Net


Module MdlCheckInternetConnection

    Public Function CheckForInternetConnection() As Boolean

        Try

            Using objClient = New WebClient()

                Using objStream = objClient.OpenRead(My.Settings.ConnectionCheckAddress)

                    Return True

                End Using

            End Using

        Catch objException As Exception

            Return False

        End Try

    End Function

End Module
