' Parses a resource record from a binary stream. Read takes an entry count and walks each entry,
' keeping four integers in one ItemResourceType through its ignore array, then assigns that object
' as Content.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.ComponentModel
Imports System.IO

Public Class ItemResourceType
    Inherits IxmeTro.WombatSDK.MUL.ItemType

    'a custom class

    Private _ignore(3) As Integer
    Public ReadOnly Property ignore() As Integer()
        Get
            Return _ignore
        End Get
    End Property

    Private Sub RaisePropertyChanged(ByVal propertyName As String)

        MyBase.RaisePropertyChanged(Me, propertyName)

    End Sub
End Class


Public Class ItemResource
    Inherits IxmeTro.WombatSDK.MUL.Item


    Public Overrides ReadOnly Property BinarySize() As Integer
        Get
            If Content Is Nothing Then Return 4
            ' With content, 4 bytes for the count plus one 33-byte entry (three Int32s, a byte,
            ' four Int32s, one Int32) give 37.
            Return 37
        End Get
    End Property


    'custom code
    Public Overrides Sub Read(ByVal SourceStream As BinaryReader)
        'based on sources

        Dim max As Integer = SourceStream.ReadInt32

        Dim result As New ItemResourceType
        ' A count of zero or less skips the loop, so Content becomes an ItemResourceType whose
        ' four values stay 0.
        For index As Integer = 1 To max

            SourceStream.ReadInt32() 'name offset 'skip

            SourceStream.ReadInt32() 'resource type 'skip

            SourceStream.ReadInt32() 'amount 'skip

            SourceStream.ReadByte() 'unknown

            ' Every entry writes the same four slots, so after the loop they hold the last entry's
            ' values.
            result.ignore(0) = SourceStream.ReadInt32()
            result.ignore(1) = SourceStream.ReadInt32()
            result.ignore(2) = SourceStream.ReadInt32()
            result.ignore(3) = SourceStream.ReadInt32()

            SourceStream.ReadInt32() 'skip strength

        Next

        'save content
        Me.Content = result

    End Sub


End Class

Public Class ItemResources
    Inherits IxmeTro.WombatSDK.MUL.ItemList

    'based on sources

    Public Sub New()

    End Sub

End Class
