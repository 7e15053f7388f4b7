Namespace DateTimePickerControl

    ' The formats FormDiary asks for.
    Public Enum DateTimePickerFormat
        [Short] = System.Windows.Forms.DateTimePickerFormat.Short
    End Enum

    ' The diary's date picker: the framework's picker with the project's own Format.
    Public Class DateTimePicker
        Inherits System.Windows.Forms.DateTimePicker

        Public Shadows Property Format() As DateTimePickerFormat
            Get
                Return MyBase.Format
            End Get
            Set(ByVal value As DateTimePickerFormat)
                MyBase.Format = value
            End Set
        End Property
    End Class

End Namespace
