Imports LoadCap

' The program as the tests start it: what Sub Main sets up before Application.Run, then the main window, whose Load
' opens the drawing board and ends with the activation box (the licence is refused), closed as a user does.
Module StartedProgram

    Sub SetUpAsMain()
        If ClassPub.Aggiornamenti IsNot Nothing Then Return
        ClassPub.Aggiornamenti = New Class_Aggiornamenti_SenzaClickOnce(StringTable.erp(40224), StringTable.erp(40400), 13)
        Dormeto.Translation.ClassTranslate.Translate().init(ClassPub.Aggiornamenti.ProductID, Application.StartupPath & StringTable.erp(34215), StringTable.erp(33355), True)
        ClassRegistrazione.LicenzaGPA_WP = New DormetoLicenseWP.Class_WPActivation()
        ClassRegistrazione.LicenzaGPA_WP.Init(ClassPub.Aggiornamenti.ProductID, "EN", ClassRegistrazione.URLPATH, StringTable.erp(48788))
        ProjectState.SetConversione()
    End Sub

    Function ShownDrawingForm() As DrawingForm
        SetUpAsMain()
        If Not LoadCap.My.MyProject.Forms.MDIForm1.Visible Then
            Dim okPress As New Timer() With {.Interval = 200}
            AddHandler okPress.Tick, Sub()
                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                             If f.Modal AndAlso f.Text = LoadCap.My.MyProject.Application.Info.Title Then f.Close()
                                         Next
                                     End Sub
            okPress.Start()
            LoadCap.My.MyProject.Forms.MDIForm1.Show()
            okPress.Stop()
        End If
        Application.DoEvents()
        Return LoadCap.My.MyProject.Forms.DrawingForm
    End Function
End Module

' Closes the message boxes the code shows while it runs (a modal box would block the test) and keeps their texts.
Class MessageBoxCloser
    Public ReadOnly Boxes As New List(Of String)
    Private WithEvents Ticker As New Timer With {.Interval = 100}

    Sub Start()
        Ticker.Start()
    End Sub

    Sub [Stop]()
        Ticker.Stop()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name.Contains("MessageBox") Then
                Boxes.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                f.Close()
            End If
        Next
    End Sub
End Class
