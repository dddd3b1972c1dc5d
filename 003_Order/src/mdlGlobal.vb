''' <summary>
''' Offers the same shell-launch helper as the advert form, but its failure message does not name
''' the address.
''' </summary>
Module mdlGlobal

    Public Function OpenUrl(ByVal url As String) As Boolean

        Try

            Process.Start(url)

            Return True

        Catch ex As System.ComponentModel.Win32Exception When ex.ErrorCode = -2147467259

            MsgBox(My.Resources.texty.nedostupny_soubor_url)

            Return False

        End Try

    End Function

End Module
