' Stand-in for the maker's date picker: a plain DateTimePicker.
Namespace WakoDateTimePicker
    Public Class WakoDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
    End Class
End Namespace
