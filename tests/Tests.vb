Option Explicit On
Option Strict On
Option Infer Off

Imports System.IO
Imports IxmeTro.UOdemoSDK
Imports Xunit

Public Class Tests

    ' A count, then per entry: name offset, type, amount, an unknown byte, four values, strength.
    Private Shared Function Resources(ByVal count As Integer, ByVal ParamArray values As Integer()) As BinaryReader
        Dim stream As New MemoryStream
        Dim writer As New BinaryWriter(stream)
        writer.Write(count)
        ' values are taken four per entry, so zero values gives 0 To -1 and no entries.
        For entry As Integer = 0 To values.Length \ 4 - 1
            ' These fields are the same in every entry, so only the four values tell entries
            ' apart.
            writer.Write(1) : writer.Write(2) : writer.Write(3) : writer.Write(CByte(9))
            For index As Integer = 0 To 3
                writer.Write(values(entry * 4 + index))
            Next
            writer.Write(5)
        Next
        writer.Write(-1)
        ' The stream is rewound so the reader starts at count.
        stream.Position = 0
        Return New BinaryReader(stream)
    End Function

    <Fact>
    Public Sub ReadKeepsTheLastEntrysValues()
        Dim source As BinaryReader = Resources(2, 10, 11, 12, 13, 20, 21, 22, 23)
        Dim item As New ItemResource
        ' BinarySize is 4 before Read. After two entries it is 37, which is 4 + 33, the size of
        ' one entry and not the 70 bytes consumed.
        Assert.Equal(4, item.BinarySize)
        item.Read(source)
        ' The second entry's values overwrite the first's.
        Assert.Equal(New Integer() {20, 21, 22, 23}, CType(item.Content, ItemResourceType).ignore)
        ' The sentinel proves that Read consumed exactly 4 + 2*33 = 70 bytes and no more.
        Assert.Equal(-1, source.ReadInt32())
        Assert.Equal(37, item.BinarySize)
    End Sub

    <Fact>
    Public Sub ReadOfNoEntriesLeavesZeros()
        Dim item As New ItemResource
        ' With count 0, Content still holds a four-element array of zeros.
        item.Read(Resources(0))
        Assert.Equal(New Integer() {0, 0, 0, 0}, CType(item.Content, ItemResourceType).ignore)
    End Sub

    <Fact>
    Public Sub ItemResourcesKeepsItems()
        Dim item As New ItemResource
        ' The collection initializer adds item through Add.
        Dim items As New ItemResources From {item}
        Assert.Same(item, items(0))
    End Sub

    <Fact>
    Public Sub Dynamic0DescribesAnIdxMulPair()
        Dim file As IxmeTro.WombatSDK.MUL.File = New Dynamic0("a.mul", "a.idx")
        Assert.Equal("a.mul", file.MULpath)
        Assert.Equal("a.idx", file.IDXpath)
        Assert.False(file.HasHeader)
        Assert.Equal(IxmeTro.WombatSDK.MUL.ItemSizeSource.static, file.ItemSizeSource)
    End Sub

    <Fact>
    Public Sub TypesDefaultsToDarkness()
        ' An unassigned enum local is 0, so this passes only if Darkness has value 0.
        Dim type As Types
        Assert.Equal(Types.Darkness, type)
    End Sub
End Class
