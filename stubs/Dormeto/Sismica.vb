' Stand-in for the maker's seismic-parameter library (DormetoSismica: NTC, RO, OPCM dialogs).
' The real dialogs compute the site's parameters from the national hazard grid, which is not here. These are plain
' dialogs: they show the values they are given, the user types the values, and each dialog hands back what was typed
' (Cancel hands back the values unchanged). Nothing is computed or invented for a site.
Imports System.Globalization
Imports System.Reflection

Namespace DormetoSismica

    Public Class NTC

        Public Structure SLStruct
            Public tr As Double
            Public ag As Double
            Public F0 As Double
            Public TCStar As Double
            Public kh As Double
            Public kv As Double
            Public beta As Double
            Public amax As Double
            Public Khi As Double
            Public alfa As Double
            Public PGADL As Double
            Public s As Double
        End Structure

        Public Structure PStruct
            Public DescrizioneZona As String
            Public Latitudine As Double
            Public Longitudine As Double
            Public ClasseDiUso As Short
            Public TipoStruttura As Short
            Public TipoOperaOSP As Short
            Public CategoriaSuolo As String
            Public CategoriaTopografica As String
            Public Us As Double
            Public AltezzaParatia As Double
            Public VitaNominale As Double
            Public VitaRiferimento As Double
            Public TempoRiferimento As Double
            Public SL() As SLStruct
            Public MuriNoSpostamento As Double
            Public kh As Double
            Public kv As Double
            Public ZonaSismica As Double
            Public DatiStruttura() As Double
            Public amax As Double
            Public StatoLimiteRiferimento As Short
        End Structure

        Public Property SoftwareName As String = ""
        Public Property VParametriSismici As PStruct

        ''' <summary>Modal dialog over every field of p (SL entries from 1, as the program uses them); VParametriSismici and p get the result.</summary>
        Public Sub Show(ByRef p As PStruct)
            ' ValueType, not Object: Visual Basic copies a boxed structure on every Object assignment
            Dim boxed As ValueType = p
            Dim rows As New List(Of ValueRow)
            For Each f As FieldInfo In GetType(PStruct).GetFields()
                If f.FieldType.IsArray Then
                    Dim arr As Array = CType(f.GetValue(boxed), Array)
                    If arr Is Nothing Then Continue For
                    arr = CType(arr.Clone(), Array)
                    f.SetValue(boxed, arr)
                    Dim primitive As Boolean = f.FieldType.GetElementType().IsPrimitive
                    For i As Integer = If(primitive, 0, 1) To arr.Length - 1
                        If primitive Then
                            rows.Add(New ValueRow(f.Name & "(" & i & ")", arr, i, Nothing))
                        Else
                            For Each sf As FieldInfo In f.FieldType.GetElementType().GetFields()
                                rows.Add(New ValueRow(f.Name & "(" & i & ")." & sf.Name, arr, i, sf))
                            Next
                        End If
                    Next
                Else
                    rows.Add(New ValueRow(f.Name, boxed, f))
                End If
            Next
            If ValuesDialog.Edit(If(SoftwareName <> "", SoftwareName & " - ", "") & "NTC", rows) Then
                For Each r As ValueRow In rows
                    r.Store()
                Next
                p = CType(boxed, PStruct)
            End If
            VParametriSismici = p
        End Sub

    End Class

    Public Class RO

        Public Property ag As Double
        Public Property Kh As Double
        Public Property kv As Double

        ''' <summary>Modal dialog of ag, kh and kv; the properties get what was typed (or the values given).</summary>
        Public Sub show(ag As Double, tipo As Integer, kh As Double, kv As Double)
            Dim values() As Object = {ag, kh, kv}
            Dim rows As New List(Of ValueRow) From {
                New ValueRow("ag", values, 0, Nothing), New ValueRow("kh", values, 1, Nothing), New ValueRow("kv", values, 2, Nothing)}
            If ValuesDialog.Edit("RO", rows) Then
                For Each r As ValueRow In rows
                    r.Store()
                Next
            End If
            Me.ag = CDbl(values(0)) : Me.Kh = CDbl(values(1)) : Me.kv = CDbl(values(2))
        End Sub

    End Class

    ''' <summary>Created by the program and not used further.</summary>
    Public Class OPCM
    End Class

    ''' <summary>One editable value: a field of a boxed structure, or an array element (or a field of one).</summary>
    Friend Class ValueRow
        Public ReadOnly Label As String
        Public Text As String
        Private ReadOnly _box As ValueType
        Private ReadOnly _arr As Array
        Private ReadOnly _field As FieldInfo
        Private ReadOnly _index As Integer = -1

        Public Sub New(label As String, box As ValueType, field As FieldInfo)
            Me.Label = label : _box = box : _field = field
            Text = Format(field.GetValue(box))
        End Sub

        Public Sub New(label As String, arr As Array, index As Integer, field As FieldInfo)
            Me.Label = label : _arr = arr : _index = index : _field = field
            Dim item As Object = arr.GetValue(index)
            Text = Format(If(field Is Nothing, item, field.GetValue(item)))
        End Sub

        Private Shared Function Format(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        Private Function Parse(type As Type, old As Object) As Object
            If type Is GetType(String) Then Return Text
            Dim d As Double
            If Not Double.TryParse(Text.Trim().Replace(","c, "."c), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return old
            Return Convert.ChangeType(If(type Is GetType(Double) OrElse type Is GetType(Single), d, Math.Round(d)), type, CultureInfo.InvariantCulture)
        End Function

        Public Sub Store()
            If _index < 0 Then
                _field.SetValue(_box, Parse(_field.FieldType, _field.GetValue(_box)))
                Return
            End If
            Dim item As ValueType = CType(_arr.GetValue(_index), ValueType)
            If _field Is Nothing Then
                _arr.SetValue(Parse(If(item Is Nothing, GetType(Double), item.GetType()), item), _index)
            Else
                _field.SetValue(item, Parse(_field.FieldType, _field.GetValue(item)))
                _arr.SetValue(item, _index)
            End If
        End Sub
    End Class

    ''' <summary>A modal list of name / value rows in which the user types the values.</summary>
    Friend NotInheritable Class ValuesDialog
        Public Shared Function Edit(title As String, rows As List(Of ValueRow)) As Boolean
            Using dlg As New Form(), grid As New DataGridView(), ok As New Button(), cancel As New Button()
                dlg.Text = title
                dlg.StartPosition = FormStartPosition.CenterScreen
                dlg.MinimizeBox = False : dlg.MaximizeBox = False
                dlg.ClientSize = New Size(420, 480)
                grid.SetBounds(8, 8, 404, 426)
                grid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                grid.AllowUserToAddRows = False : grid.AllowUserToDeleteRows = False : grid.RowHeadersVisible = False
                grid.Columns.Add("name", "") : grid.Columns.Add("value", "")
                grid.Columns(0).ReadOnly = True : grid.Columns(0).Width = 200 : grid.Columns(1).Width = 180
                For Each r As ValueRow In rows
                    grid.Rows.Add(r.Label, r.Text)
                Next
                ok.Text = "OK" : ok.DialogResult = DialogResult.OK : ok.SetBounds(236, 442, 85, 28)
                cancel.Text = "Cancel" : cancel.DialogResult = DialogResult.Cancel : cancel.SetBounds(327, 442, 85, 28)
                ok.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right : cancel.Anchor = ok.Anchor
                dlg.Controls.AddRange(New Control() {grid, ok, cancel})
                dlg.AcceptButton = ok : dlg.CancelButton = cancel
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                grid.EndEdit()
                For i As Integer = 0 To rows.Count - 1
                    rows(i).Text = Convert.ToString(grid.Rows(i).Cells(1).Value)
                Next
                Return True
            End Using
        End Function
    End Class

End Namespace
