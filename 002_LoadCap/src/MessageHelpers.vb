''' <summary>
''' Shows a MsgBox with the given prompt and buttons, choosing the caption in order: Title if it
''' converts to a non-empty string, then the application Title, then ProductName, then a fixed table
''' string. Each lookup failure is swallowed, so a bad Title falls through to the next choice.
''' </summary>
Module MessageHelpers

Public Function GMsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.ApplicationModal, Optional ByVal Title As Object = Nothing) As MsgBoxResult


        Dim caption As String = ""

        Try

            If Not Title Is Nothing Then

                caption = CStr(Title)
            End If

        Catch

        End Try

        If String.IsNullOrEmpty(caption) Then

            Try

                caption = My.Application.Info.Title

            Catch

            End Try

            If String.IsNullOrEmpty(caption) Then


                Try

                    caption = My.Application.Info.ProductName

                Catch

                End Try

            End If


            If String.IsNullOrEmpty(caption) Then

                caption = StringTable.Instance("TG9hZENhcCBQcm9mZXNzaW9uYWwgMjAyMA==", 31, "22C38834-E479-4F68-AF04-2BCDAB512BDB")

            End If

        End If

        GMsgBox = MsgBox(Prompt, Buttons, caption)


    End Function
End Module
