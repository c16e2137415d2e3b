' Gathers loose helpers for the forms: ribbon event wiring, tree-node searches, text wrapping and
' shortening, locale-tolerant number parsing, polygon area, and dispatch of menu entries to
' dialogs or browser pages. Most literal text, separators and addresses come from
' StringTable.Instance lookups rather than inline strings, so the same table entry recurs wherever
' two methods must agree. ShellTarget selects the branch in the first ShellExecuteEntryGPA_WP
' overload, while the second overload matches an entry name instead. AddRibbonHandler and
' GetChildren hand their recursive walks to AddItemHandler and GetAllChildren. The only module
' state is the Random instance used by RandomColor.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports C1.Win.Ribbon
Imports Dormeto.Translation

Module AppUtilities
    ''' <summary>
    ''' One instance shared by every RandomColor call, so successive colors come from a single
    ''' sequence.
    ''' </summary>
    Private randomGenerator As New Random()
    Enum ShellTarget

        REGISTRAZIONE

        AboutDialog

        Homepage

        GEOAPP

        FAQ

        ABOUT

        TICKET

        RSS

        ''' <summary>
        ''' WEBSITE and ONLINE_HELP carry the same values as Homepage and FAQ, so a Select Case on
        ''' ShellTarget sends them down those branches.
        ''' </summary>
        WEBSITE = Homepage

        ONLINE_HELP = FAQ

    End Enum
    Private Sub GetAllNodes(ByVal treeview As TreeView)

        For Each root As TreeNode In treeview.Nodes

            For Each subnode As TreeNode In root.Nodes


            Next

        Next

    End Sub

    ''' <summary>
    ''' Depth-first search by node Text: each node is tested before its subtree, and the first match
    ''' in that order is returned; Nothing comes back when no node in the collection or below it
    ''' matches.
    ''' </summary>
    Private Function FindNodeByValue(ByVal value As String, ByVal nodes As TreeNodeCollection) As TreeNode

        For Each node As TreeNode In nodes

            If node.Text = value Then

                Return node

            Else

                Dim foundNode As TreeNode = FindNodeByValue(value, node.Nodes)

                If Not foundNode Is Nothing Then

                    Return foundNode

                End If

            End If

        Next

        Return Nothing

    End Function

    Public Function IsDebug() As Boolean
        Return False
    End Function


    Public Function RandomColor() As Color
        ' Alpha is fixed at 255 (opaque); each channel comes from Next(0, 255), whose upper bound
        ' is exclusive, so channels range from 0 to 254.
        Return Color.FromArgb(255, randomGenerator.Next(0, 255), randomGenerator.Next(0, 255), randomGenerator.Next(0, 255))
    End Function

    ''' <summary>
    ''' With no path given, the path is read with GetSetting from the section under
    ''' ClassPub.Aggiornamenti.KeyReg, key "path". A missing file returns Nothing, as does the
    ''' normal route to the end; any runtime error jumps to err, which shows a message box and
    ''' returns a table string instead.
    ''' </summary>
    Public Function AgeExe(Optional path As String = "") As String
        On Error GoTo err
        If Len(path) = 0 Then path = GetSetting(ClassPub.Aggiornamenti.KeyReg, StringTable.Instance("Iy9zb2Z0d2FyZS9sb2FkYXBpZXhl", 27, "BC0CA19A-B46B-4E07-A177-AABD90FCDEF7"), "path")
        If IO.File.Exists(path) = False Then Return Nothing
        Dim data = FileDateTime(path)


        ' DateDiff with "d" counts calendar-day boundaries, so a file written late yesterday gives
        ' 1 even if it is less than 24 hours old.
        Dim age = DateDiff("d", data, Now())

        'calcolare la data odierna meno data ultima modifica
        If File.Exists(Environ(StringTable.Instance("JWFsbHVzZXJwcm9maWxl", 5, "81167753-687B-4E68-9D24-FC0CFF19E378")) & StringTable.Instance("XGJ1aWxkLnhtbA==", 8, "21CCEB35-1C4C-4400-8FC0-01F1EA13A8C0")) Then

        End If
        Return Nothing
err:
        MessageBox.Show(StringTable.Instance("UHJlbWVyZSBBVlZJQSBMb2FkY2FwLmV4ZSBkYWwgbWVudSAiPyIgY29uIEFnZ2lvcm5hbWVudGkgQXV0b21hdGljaS4=", 62, "81B4E6C2-5697-4F80-AE65-EAADBB378C29"))
        Return StringTable.Instance("bG9hZGNhcC5leGU=", 11, "299AF1D4-B1A8-431B-82D2-C2BB5B85345A")
    End Function


    ''' <summary>
    ''' Empty or Nothing input returns "" whatever BracketType is, and a BracketType matching none
    ''' of the three cases also leaves the result "". Each case puts the text between an opening and
    ''' a closing string taken from the table.
    ''' </summary>
    Public Function Bracket(ByVal StrtoBracket As String, Optional ByVal BracketType As String = "(") As String
        Dim result As String = ""
        If Len(StrtoBracket) > 0 Then
            Select Case (BracketType)
                ' This case compares BracketType against a table entry, while the other two
                ' compare against literals; the same entry also forms the opening part of the
                ' result.
                Case (StringTable.Instance("KA==", 3, "0B159DB9-3395-4DE1-9C06-4A8757C0BFA3"))
                    result = StringTable.Instance("KA==", 3, "0B159DB9-3395-4DE1-9C06-4A8757C0BFA3") & StrtoBracket & StringTable.Instance("KQ==", 3, "5C9C7C99-A30F-4B2B-A858-8035170CB607")
                Case ("{")
                    result = StringTable.Instance("ew==", 3, "0EB2BD60-0BCD-4DD7-B55E-0F9B96CA8CCF") & StrtoBracket & StringTable.Instance("fQ==", 3, "D8576DF6-8DC1-4F9D-A128-0D048DA1C886")
                Case ("[")
                    result = StringTable.Instance("Ww==", 3, "AEA23514-8F63-45D1-9CC0-0513FA6E71B5") & StrtoBracket & StringTable.Instance("XQ==", 3, "2C14F5F6-2D70-4A9C-8F98-81703DAF0F22")

            End Select
        Else
            result = ""

        End If


        Bracket = result
    End Function

    ''' <summary>
    ''' ShellTarget.ABOUT reaches a branch with no action, and Homepage and GEOAPP resolve the same
    ''' table entry, so both open the same page. Web targets start through the shell with
    ''' UseShellExecute, letting the system's handler for the address open it.
    ''' </summary>
    Public Sub ShellExecuteEntryGPA_WP(ByRef risorsa As ShellTarget)
        Dim weblink As String = StringTable.Instance("aHR0cHM6Ly9nZW9zdHJ1LmNvbS8=", 20, "FCEC820B-AA0A-4711-A14A-C628F52974A7")

        Select Case risorsa

            Case ShellTarget.REGISTRAZIONE
                ClassRegistrazione.MostraFinestraAttivazioneGPA_WP(ClassTranslate.Translate().CurrentLanguage)

            Case ShellTarget.AboutDialog
                ClassRegistrazione.MostraAbout()

            Case ShellTarget.Homepage
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})

            Case ShellTarget.ABOUT

            Case ShellTarget.GEOAPP
                weblink = StringTable.Instance("aHR0cHM6Ly9nZW9zdHJ1LmNvbS8=", 20, "FCEC820B-AA0A-4711-A14A-C628F52974A7")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})
            Case ShellTarget.FAQ
                weblink = StringTable.Instance("aHR0cHM6Ly93d3cuZ2Vvc3RydS5jb20vaGVscC9mYXEjL3Byb2R1Y3RzL2dlb2xvYWRjYXA=", 53, "C080E4B3-F11E-426B-8382-349CBE09CCCE")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})
            Case ShellTarget.RSS
                weblink = StringTable.Instance("aHR0cHM6Ly93d3cuZ2Vvc3RydS5jb20vYmxvZy9mZWVk", 43, "614171D4-8185-45EA-BB0C-225A4D4C6152")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})

            Case ShellTarget.TICKET
                weblink = StringTable.Instance("aHR0cHM6Ly93d3cuZ2Vvc3RydS5jb20vaGVscC9zdXBwb3J0", 59, "6FA3ECB2-5FDA-43DD-942A-B023E780E53F")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})
        End Select

    End Sub


    ''' <summary>
    ''' entryName is upper-cased before matching, so any case entry containing lower-case letters
    ''' can never match. Every branch that starts a process opens the weblink assigned at the top,
    ''' because it is never reassigned here. Names matching no case do nothing.
    ''' </summary>
    Public Sub ShellExecuteEntryGPA_WP(ByRef Risorsa As Object, ByRef entryName As String)

        Dim weblink As String = StringTable.Instance("aHR0cHM6Ly9zdG9yZS5nZW9zdHJ1LmNvbS9nZW9zdHJ1LWdwYS13aW5kb3dzLWNzL2luZGV4LnBocA==", 73, "F1488433-0BB7-4E75-8878-7DC8501C1AFE")

        Select Case entryName.ToUpper()

            Case StringTable.Instance("UkVHSVNUUkFSRQ==", 10, "4AF1EADC-19B8-4CB3-B60D-C8E083502237"), StringTable.Instance("UmVnaXN0cmF6aW9uZQ==", 14, "27FBBBFE-EE8A-4392-A37E-BCBE1F914680")
                ClassRegistrazione.MostraFinestraAttivazioneGPA_WP(ClassTranslate.Translate().CurrentLanguage)

            Case StringTable.Instance("QUNRVUlTVEE=", 10, "89004B79-DCD0-4DDE-B2B7-1CE2FA85E66F")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})

            Case StringTable.Instance("QUNDSU9TSVRP", 10, "D2B3BBB4-B382-4309-B8EC-717896C3AE0C")
                ClassRegistrazione.MostraAbout()

            Case StringTable.Instance("U2hvcA==", 8, "DC98BE94-45E1-43A7-A3B3-DB2FB4B4B842")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})

            Case StringTable.Instance("R0VPQVBQ", 8, "40A85324-F072-44D1-A8FF-F3E47061BDE6"), StringTable.Instance("R2VvQXBw", 8, "EFF97B21-D5D1-44AF-B631-3F96544A4010")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})

            Case StringTable.Instance("RkFR", 3, "1AF9979D-2817-43BF-93CF-EAB591CA37D1")
                System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(weblink) With {.UseShellExecute = True})

        End Select

    End Sub

    ''' <summary>
    ''' Messages over 50 characters get at most one line break: the search for a table separator
    ''' starts at index 50, and the text is split just before the first occurrence, which then
    ''' begins the second line. An 80-character message whose separator starts at index 57 becomes
    ''' characters 0 to 56, a newline, then characters 57 to 79. An exception during the split is
    ''' swallowed.
    ''' </summary>
    Public Sub NotifyTryArea(ByVal message As String, Optional durata As Integer = 2000)

        If message.Length > 50 Then

            Try

                Dim index As Integer = message.IndexOf(StringTable.Instance("IGNo", 4, "BABDF977-99AB-4C5C-B6A6-8F3A1886436D"), 50)

                ' IndexOf gives -1 when the separator is absent, which skips the split; a found
                ' index is always below Length.
                If index > 0 AndAlso index < message.Length Then

                    Dim firstPart As String = message.Substring(index, message.Length - index)
                    message = message.Substring(0, index) & Environment.NewLine & firstPart

                End If

            Catch ex As Exception

            End Try

        End If

        DormetoNotification.Notifica(message, durata)

    End Sub

    ''' <summary>
    ''' Non-numeric text returns 0, and because of On Error Resume Next a failing conversion also
    ''' returns 0, since the function value is then never set. Before Val, one table string is
    ''' replaced with another; Val reads only a period as decimal separator and stops at the first
    ''' character it cannot parse.
    ''' </summary>
    Public Function ValR(ByVal a As String) As Single


        On Error Resume Next
        If Not IsNumeric(a) Then

            ValR = 0

        Else
            ValR = Convert.ToSingle(Val(Replace(a, StringTable.Instance("Lg==", 2, "8DB7982C-EF7D-4F69-A2BC-AB1CA9260596"), StringTable.Instance("LA==", 2, "8BE9E6F6-83E9-4A0B-A535-E1F9DA6A2E50"))))

        End If

    End Function

    Public Function ValRD(ByVal a As String) As Double

        On Error Resume Next
        If Not IsNumeric(a) Then

            ValRD = 0

        Else
            ' Swaps the same two table entries in the opposite direction from ValR, and returns
            ' Double instead of Single.
            ValRD = Convert.ToDouble(Val(Replace(a, StringTable.Instance("LA==", 2, "8BE9E6F6-83E9-4A0B-A535-E1F9DA6A2E50"), StringTable.Instance("Lg==", 2, "8DB7982C-EF7D-4F69-A2BC-AB1CA9260596"))))

        End If

    End Function

    ''' <summary>
    ''' Each call creates a new ToolTip component for the control, which lives until the control's
    ''' Disposed event disposes it. Delays are in milliseconds: shown after 1000, hidden after 5000,
    ''' 500 before reshowing; ShowAlways lets it appear even while the form is inactive.
    ''' </summary>
    Public Sub ToolTip(ByVal Control As Control, ByVal Text As String)


        Dim TooltipCap As New System.Windows.Forms.ToolTip


        With TooltipCap
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .UseFading = True
            .ShowAlways = True

            ' Force line break after 50 characters

            If Text.Length > 50 Then
                ' Same single-break rule as NotifyTryArea, with its own table separator and no Try
                ' block; the search starting at 50 means a match is never at index 0.
                Dim index As Integer = Text.IndexOf(StringTable.Instance("IA==", 3, "E328F757-FCBC-4295-A8BA-457C10F5AC7E"), 50)
                If index > 0 Then
                    Dim firstPart As String = Text.Substring(index, Text.Length - index)

                    Text = Text.Substring(0, index) & Environment.NewLine & firstPart
                End If

            End If

            .SetToolTip(Control, Text)


        End With

        AddHandler Control.Disposed, Sub(s, e) TooltipCap.Dispose()

    End Sub
    Public Function ColorIntegerToColor(ByVal colorValue As Integer) As Color
        ' FromArgb(Integer) reads alpha from the top byte, so a 24-bit value such as &HFF0000
        ' gives red with alpha 0, fully transparent.
        Return Color.FromArgb(colorValue)
    End Function
    Public Function vb6_Format(ByVal expression As Object, Optional ByVal format As String = "", Optional ByVal culture As String = "") As String


        Return Strings.Format(expression, format)

    End Function
    ''' <summary>
    ''' Names longer than 30 characters keep their first 15 and last 15 characters joined by a table
    ''' string, so a 40-character name keeps characters 1 to 15 and 26 to 40. Names of 30 characters
    ''' or fewer come back unchanged.
    ''' </summary>
    Public Function ZipName(ByRef myname As String) As String

        If Len(myname) > 30 Then
            ZipName = Left(myname, 15) & StringTable.Instance("0oCmIOKAnyA=", 6, "71364097") _
    & Right(myname, 15)
        Else
            ZipName = myname
        End If

    End Function
    Public Function FormatValue0(ByRef valore As Single, ByRef formato As String) As String
        ' An exact zero returns a table placeholder instead of being passed to Format.
        If valore = 0 Then
            FormatValue0 = StringTable.Instance("LSAtIC0=", 8, "44AE883B")
            Exit Function
        End If
        FormatValue0 = Format(valore, formato)

    End Function
    ''' <summary>
    ''' Follows InStr hits of a table separator until none remain, so lastpos ends at the 1-based
    ''' position of the last one and the text after it is returned. With separators at 3 and 8 in a
    ''' 12-character string, lastpos is 8 and characters 9 to 12 come back; with no separator the
    ''' whole string is returned.
    ''' </summary>
    Public Function ExtractFileFromString(ByRef pathfile As String) As String
        Dim nextpos As Integer = 0
        Dim lastpos As Integer
        Do

            lastpos = nextpos
            nextpos = InStr(nextpos + 1, pathfile, StringTable.Instance("XA==", 2, "45DFA9FC-CCAA-463A-8AE0-7488B7FAE337"))
        Loop While nextpos > 0
        If lastpos > 0 Then
            ExtractFileFromString = Mid(pathfile, lastpos + 1, Len(pathfile))
        Else
            ExtractFileFromString = pathfile
        End If


    End Function

    ''' <summary>
    ''' Covers every group item in every tab plus the three application-menu panes, while nesting is
    ''' followed only through split buttons inside AddItemHandler. Each call adds new subscriptions,
    ''' so calling it twice with the same handler runs that handler twice per click.
    ''' </summary>
    Public Sub AddRibbonHandler(ByRef Ribbon As C1Ribbon, ByVal handler As System.EventHandler)

        For Each tab As RibbonTab In Ribbon.Tabs
            For Each group As RibbonGroup In tab.Groups
                Dim items As RibbonItemCollection = group.Items
                AddItemHandler(items, handler)

            Next
        Next

        Dim ribItems As RibbonItemCollection
        ribItems = Ribbon.ApplicationMenu.LeftPaneItems

        AddItemHandler(ribItems, handler)

        ribItems = Ribbon.ApplicationMenu.RightPaneItems
        AddItemHandler(ribItems, handler)

        ribItems = Ribbon.ApplicationMenu.BottomPaneItems
        AddItemHandler(ribItems, handler)

    End Sub

    ''' <summary>
    ''' Attaches the handler to the Click of every item, and of the items of each split button. A text
    ''' box also hands on its committed text (Enter), which its commands read.
    ''' </summary>
    Public Sub AddItemHandler(ByVal items As RibbonItemCollection, ByVal handler As System.EventHandler)
        For Each item As RibbonItem In items
            AddHandler item.Click, handler
            If TypeOf item Is RibbonTextBox Then AddHandler DirectCast(item, RibbonTextBox).ChangeCommitted, handler
            If TypeOf item Is RibbonSplitButton Then AddItemHandler(DirectCast(item, RibbonSplitButton).Items, handler)
        Next
    End Sub

    ''' <summary>
    ''' Only tab group items are searched, not the application menu. The array starts as one Nothing
    ''' element, so matches begin at index 1; for each id in arrayid order, every item whose numeric
    ''' Tag equals it is appended, and an item matching a repeated id appears again. For arrayid {5}
    ''' and one item tagged 5, the result has length 2: element 0 is Nothing and element 1 is the
    ''' item.
    ''' </summary>
    Public Function Findcontrol(Ribbon As C1Ribbon, ByVal arrayid() As Integer) As RibbonItem()

        Dim Ritorna As RibbonItem() = Nothing
        Dim indice As Integer = 0

        ReDim Ritorna(0)


        For Each i As Integer In arrayid

            For Each tab As RibbonTab In Ribbon.Tabs
                For Each group As RibbonGroup In tab.Groups
                    For Each ritem As RibbonItem In group.Items
                        If Val(ritem.Tag) = i Then

                            indice = UBound(Ritorna) + 1
                            ReDim Preserve Ritorna(indice)
                            Ritorna(indice) = ritem

                        End If
                    Next
                Next
            Next
        Next

        Findcontrol = Ritorna

    End Function

#Region "AREA"


    ''' <summary>
    ''' Shoelace formula: each vertex pairs with the next, the last wrapping to the first through
    ''' Mod, and the absolute half-sum gives the area whatever the winding. For the square
    ''' (0,0),(1,0),(1,1),(0,1) the terms are 0, 1, 1, 0, summing to 2 for an area of 1. Fewer than
    ''' three vertices return 0; the sum is kept in Double and narrowed to Single.
    ''' </summary>
    Public Function AreaPoligono(ByVal vertices As IList(Of MeshGeometry.Coordinate2D)) As Single


        Dim Area As Double
        Dim I As Integer
        Dim j As Integer


        Dim M As Integer
        M = vertices.Count
        If M < 3 Then
            AreaPoligono = 0
            Exit Function
        End If

        Area = 0

        For I = 0 To M - 1

            j = (I + 1) Mod M

            Area += vertices(I).X * vertices(j).Y - vertices(j).X * vertices(I).Y

        Next
        AreaPoligono = CSng(Math.Abs(Area) * 0.5)


    End Function

#End Region

    ''' <summary>
    ''' Collects the Text of every descendant depth-first, each node before its own children,
    ''' excluding the starting node. For a start node with child A (which has child B) and then
    ''' child C, the list is A, B, C.
    ''' </summary>
    Public Function GetChildren(ByVal startingNode As TreeNode) As List(Of String)
        Dim children As New List(Of String)()
        GetAllChildren(startingNode, children)
        Return children
    End Function

    Public Sub GetAllChildren(ByVal currentNode As TreeNode, ByVal children As List(Of String))
        For Each Node As TreeNode In currentNode.Nodes
            children.Add(Node.Text)
            GetAllChildren(Node, children)
        Next
    End Sub

End Module
