' Declares a file type read from an idx/mul pair. The constructor hands both paths to the base
' file class, and the overrides report no header and a static item size source.
Option Explicit On
Option Strict On
Option Infer Off

Imports IxmeTro.WombatSDK.MUL


Public Class Dynamic0
    Inherits IxmeTro.WombatSDK.MUL.File


    'regular constructor
    Public Sub New(ByVal MULpath As String, ByVal IDXpath As String)
        MyBase.New(MULpath, IDXpath)
    End Sub


    'this file is an idx/mul pair
    Public Overrides ReadOnly Property HasHeader() As Boolean
        Get
            Return False
        End Get
    End Property


    Public Overrides ReadOnly Property ItemSizeSource() As IxmeTro.WombatSDK.MUL.ItemSizeSource
        Get
            Return IxmeTro.WombatSDK.MUL.ItemSizeSource.static
        End Get
    End Property
End Class
