Public Module PluginLauncher


	Public Structure PluginInfo
		Dim Id As Integer
		Dim Name As String
		Dim Author As String
		Dim Path As String 'Percorso
		Dim Version As String
		Dim Summary As String
		Dim Website As String
		Dim Icon As String
	End Structure

	' Entries start at 1; slot 0 stays empty, so an empty list is one unused slot, not Nothing.
	Public Plugins(0) As PluginInfo

	''' <summary>
	''' Starts every plugin whose Id matches, searching from index 1. The stored setting, in upper
	''' case, is appended to the plugin path.
	''' </summary>
	Public Sub PluginExcute(ByRef Cod_Plugin As Integer)
		Dim i As Short
		For i = 1 To UBound(Plugins)
			If Cod_Plugin = Plugins(i).Id Then
				Call Shell(Plugins(i).Path & StringTable.erp(20272) & UCase(GetSetting(LoadCap.ClassPub.Aggiornamenti.KeyReg, StringTable.erp(20283), StringTable.erp(20266), StringTable.erp(20433))), AppWinStyle.NormalFocus)
			End If
		Next i
	End Sub
End Module
