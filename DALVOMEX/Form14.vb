' Partial form declaring integer and string-array fields; its constructor builds the
' designer-defined controls.
Partial Public Class Form14
    Dim gr As Integer
    Dim reactivo() As String
    Dim reactivoF() As String
    Dim peso_reactivo() As String
    Dim ip As Integer
    Dim tt As Integer
    Dim tr As Integer
    Dim gr0 As Integer
    ''' <summary>
    ''' Upper bound is inclusive, so this holds seven elements, indices 0 through 6.
    ''' </summary>
    Dim valor(6) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
