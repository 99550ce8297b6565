Namespace TestMembre
''' <summary>
''' A member's name may not be empty or blank.
''' </summary>
Public Class NomMembreRule
    Inherits ValidationRule

    Public Overrides Function Validate(ByVal value As Object, ByVal cultureInfo As CultureInfo) As ValidationResult
        If String.IsNullOrWhiteSpace(CStr(value)) Then
            Return New ValidationResult(False, "Le nom du membre est obligatoire.")
        End If
        Return ValidationResult.ValidResult
    End Function

End Class
End Namespace
