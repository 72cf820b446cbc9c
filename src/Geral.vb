' Holds raw binary content in a mutable byte array property.
Namespace Geral
    Public Class Documento
        ''' <summary>
        ''' Defaults to Nothing until a caller assigns an array.
        ''' </summary>
        Public Property Conteudo As Byte()
    End Class
End Namespace
