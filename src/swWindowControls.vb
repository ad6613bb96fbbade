Namespace Global.Melralin.Solutions.swWindowControls
    Public Class swTextBox
        Inherits TextBox

        Public Enum RegularExpressionModes
            None
        End Enum

        Public Enum ValidationModes
            [Default]
        End Enum

        Public Property Z_Val_FieldReference As Object
        Public Property Z_Val_MaskEdit As String = ""
        Public Property Z_Val_RegExPattern As RegularExpressionModes
        Public Property Z_Val_Required As Boolean
        Public Property Z_Val_ShowErrorIcon As Boolean
        Public Property Z_Val_ValidationMode As ValidationModes
        Public Property Z_Val_ValidText As String
        Public Property ZColumnName As String = ""
        Public Property ZControlId As Integer
        Public Property ZDataType As Object
        Public Property ZIsKey As Boolean
        Public Property ZNotesMiscKey As Boolean
        Public Property ZScreenPartId As Integer
        Public Property ZTableName As String
    End Class

    Public Class swLabel
        Inherits Label

        Public Property ZControlId As Integer
    End Class

    Public Class swButtonGeneric
        Inherits Button

        Public Property ZControlId As Integer
    End Class
End Namespace
