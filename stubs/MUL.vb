' Stand-in for the MUL base classes of IxmeTro.WombatSDK, which is not to be had here:
' only the members that this library uses.
Option Explicit On
Option Strict On
Option Infer Off

Public Enum ItemSizeSource
    [static]
End Enum


Public MustInherit Class File

    Public ReadOnly Property MULpath() As String
    Public ReadOnly Property IDXpath() As String

    Public Sub New(ByVal MULpath As String, ByVal IDXpath As String)
        Me.MULpath = MULpath
        Me.IDXpath = IDXpath
    End Sub

    Public MustOverride ReadOnly Property HasHeader() As Boolean
    Public MustOverride ReadOnly Property ItemSizeSource() As ItemSizeSource
End Class


Public MustInherit Class ItemType
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class


Public MustInherit Class Item

    Public Property Content() As ItemType

    Public MustOverride ReadOnly Property BinarySize() As Integer
    Public MustOverride Sub Read(ByVal SourceStream As System.IO.BinaryReader)
End Class


Public Class ItemList
    Inherits List(Of Item)
End Class
