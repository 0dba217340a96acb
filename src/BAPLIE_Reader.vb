Imports System.IO
Imports System.Text

''' <summary>
''' Reads a BAPLIE stowage message (UN/EDIFACT, SMDG BAPLIE 2.x) into a table with one row per
''' dangerous good on board, its container's data repeated. Columns: 0 stowage position,
''' 1 container number, 2 POL, 3 POD, 4 ISO type, 5 gross weight, 6 full/empty, 7 operator,
''' 8 class, 9 UN number, 10 net weight, 11 technical name. A container without dangerous goods
''' gives one row with an empty UN number.
''' </summary>
Public Class BAPLIE_Reader

    ''' <summary>
    ''' Returns Nothing when the file holds no BAPLIE message.
    ''' </summary>
    Public Shared Function Baplie2Table(ByVal FileName As String) As DataTable
        Dim Text = File.ReadAllText(FileName, Encoding.Default)

        ' Service characters: component separator, element separator, decimal mark, release
        ' character, reserved, segment terminator. A UNA segment at the start may redefine them.
        Dim Service = ":+.? '"
        If Text.StartsWith("UNA") AndAlso Text.Length >= 9 Then
            Service = Text.Substring(3, 6)
            Text = Text.Substring(9)
        End If

        ' Each segment is a list of data elements, each element an array of components. Line
        ' breaks are not data, unless released.
        Dim Segments As New List(Of List(Of String()))
        Dim Elements As New List(Of String())
        Dim Components As New List(Of String)
        Dim Value As New StringBuilder
        Dim c = 0
        Do While c < Text.Length
            Dim ch = Text(c)
            If ch = Service(3) AndAlso c + 1 < Text.Length Then
                c += 1
                Value.Append(Text(c))
            ElseIf ch = Service(0) OrElse ch = Service(1) OrElse ch = Service(5) Then
                Components.Add(Value.ToString) : Value.Clear()
                If ch <> Service(0) Then Elements.Add(Components.ToArray) : Components.Clear()
                If ch = Service(5) Then Segments.Add(Elements) : Elements = New List(Of String())
            ElseIf ch <> vbCr AndAlso ch <> vbLf Then
                Value.Append(ch)
            End If
            c += 1
        Loop

        ' Component i of element e of a segment, or "" where the segment has none.
        Dim Item = Function(Seg As List(Of String()), e As Integer, i As Integer) _
                       If(e < Seg.Count AndAlso i < Seg(e).Length, Seg(e)(i), "")

        If Not Segments.Any(Function(Seg) Item(Seg, 0, 0) = "UNH" AndAlso Item(Seg, 2, 0) = "BAPLIE") Then Return Nothing

        Dim Tbl As New DataTable
        For Each Name In {"Position", "Container", "POL", "POD", "ISO", "GrossWeight", "FullEmpty", "Operator", "Class", "UNNo", "NetWeight", "TechName"}
            Tbl.Columns.Add(Name)
        Next

        ' Container holds columns 0 to 7, each of Goods columns 8 to 11.
        Dim Container() As String = Nothing
        Dim Goods As New List(Of String())
        Dim AddRows = Sub()
                          If Container Is Nothing Then Return
                          If Goods.Count = 0 Then Goods.Add({"", "", "", ""})
                          For Each Good In Goods
                              Tbl.Rows.Add(Container.Concat(Good).ToArray)
                          Next
                          Container = Nothing
                          Goods.Clear()
                      End Sub

        For Each Seg In Segments
            Dim Qualifier = Item(Seg, 1, 0)
            Select Case Item(Seg, 0, 0)
                Case "LOC"
                    ' LOC+147, the stowage position, starts a container's segment group.
                    If Qualifier = "147" Then
                        AddRows()
                        Container = {Item(Seg, 2, 0), "", "", "", "", "", "", ""}
                    ElseIf Container IsNot Nothing Then
                        If Qualifier = "9" Then Container(2) = Item(Seg, 2, 0)
                        If Qualifier = "11" Then Container(3) = Item(Seg, 2, 0)
                    End If
                Case "MEA"
                    ' MEA+AAA is the net weight of the dangerous good before it, any other MEA
                    ' the container's weight.
                    If Container Is Nothing Then Continue For
                    If Qualifier <> "AAA" Then
                        Container(5) = Item(Seg, 3, 1)
                    ElseIf Goods.Count > 0 Then
                        Goods.Last()(2) = Item(Seg, 3, 1)
                    End If
                Case "EQD"
                    If Container IsNot Nothing AndAlso Qualifier = "CN" Then
                        Container(1) = Item(Seg, 2, 0)
                        Container(4) = Item(Seg, 3, 0)
                        Container(6) = Item(Seg, 6, 0)
                    End If
                Case "NAD"
                    If Container IsNot Nothing AndAlso Qualifier = "CA" Then Container(7) = Item(Seg, 2, 0)
                Case "DGS"
                    If Container IsNot Nothing AndAlso Qualifier = "IMD" Then Goods.Add({Item(Seg, 2, 0), Item(Seg, 3, 0), "", ""})
                Case "FTX"
                    If Goods.Count > 0 AndAlso Qualifier = "AAD" Then Goods.Last()(3) = Item(Seg, 4, 0)
                Case "UNT"
                    AddRows()
            End Select
        Next
        AddRows()

        Return Tbl
    End Function

End Class
