Option Explicit On
Option Strict On
Option Infer Off

Imports System.IO
Imports IxmeTro.UOdemoSDK

Module Program

    'usage: RESOURCES MULpath IDXpath
    Sub Main(ByVal args As String())
        Dim items As New ItemResources
        ' args(0) is the resources file. Each Read consumes one count-prefixed record, so the loop
        ' ends at end of stream. A record cut short throws EndOfStreamException.
        Using source As New BinaryReader(System.IO.File.OpenRead(args(0)))
            While source.BaseStream.Position < source.BaseStream.Length
                Dim item As New ItemResource
                item.Read(source)
                items.Add(item)
            End While
        End Using
        For Each item As ItemResource In items
            ' Read sets Content to an ItemResourceType, and its ignore array holds the four values
            ' of the record's last entry.
            Console.WriteLine(String.Join(" ", CType(item.Content, ItemResourceType).ignore) & " size " & item.BinarySize)
        Next

        ' args(1) and args(2) are the MUL and IDX paths, which the next line prints back.
        Dim dynamic As New Dynamic0(args(1), args(2))
        Console.WriteLine(dynamic.MULpath & " " & dynamic.IDXpath & " header " & dynamic.HasHeader & " size " & dynamic.ItemSizeSource.ToString())
    End Sub
End Module
