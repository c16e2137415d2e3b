Option Strict Off
Option Explicit On
Imports System.Reflection

Module MessageBoxHelper

    ''' <summary>
    ''' Display MsgBox.
    ''' Caption is automatically set to the application's title (Assembly Title).
    ''' </summary>
    ''' <param name="prompt">The message to display.</param>
    ''' <param name="buttons">MsgBox style (buttons, icons, etc.). Defaults to ApplicationModal.</param>
    ''' <param name="title">Optional. Custom title. If omitted, uses Application Title.</param>
    ''' <returns>MsgBoxResult indicating which button was clicked.</returns>
    Function Show(ByVal prompt As Object, Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.ApplicationModal, Optional ByVal title As Object = Nothing) As MsgBoxResult
        ' Conversion failures are swallowed, so a title that is Nothing, empty or not convertible
        ' falls back to the application title.
        Dim windowTitle As String = ""
        Try
            If title IsNot Nothing Then
                windowTitle = CStr(title)
            End If
        Catch
        End Try
        If String.IsNullOrEmpty(windowTitle) Then
            windowTitle = GetAppTitle()
        End If
        Return MsgBox(prompt, buttons, windowTitle)
    End Function

    ''' <summary>
    ''' Gets the Application Title from Assembly metadata.
    ''' Works with library input (no Application.Info).
    ''' </summary>
    Private Function GetAppTitle() As String
        ' Falls back from the title attribute to the assembly name, then to a resource string.
        ' GetEntryAssembly can return Nothing, and any exception leaves the fallback in place.
        Dim result As String = ""
        Try
            Dim ass As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
            If ass IsNot Nothing Then
                Dim at As AssemblyTitleAttribute = ass.GetCustomAttribute(Of AssemblyTitleAttribute)()
                If at IsNot Nothing Then result = at.Title
                If String.IsNullOrEmpty(result) Then result = ass.GetName().Name
            End If
        Catch
        End Try
        If String.IsNullOrEmpty(result) Then result = StringResources.Lookup(23361)
        Return result
    End Function
End Module
