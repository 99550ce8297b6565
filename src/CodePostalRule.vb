Namespace TestMembre
''' <summary>
''' A postal code is exactly five digits.
''' </summary>
Public Class CodePostalRule
    Inherits ValidationRule

    Public Overrides Function Validate(ByVal value As Object, ByVal cultureInfo As CultureInfo) As ValidationResult
        ' Each # in a Like pattern matches a single digit and the pattern must cover the whole
        ' text, so "75001" passes while "7500" fails.
        If Not CStr(value) Like "#####" Then
            Return New ValidationResult(False, "Le code postal doit compter cinq chiffres.")
        End If
        Return ValidationResult.ValidResult
    End Function

End Class
End Namespace
