' Stand-in for the maker's WakoDateTimePicker control library (not to be had): a plain
' DateTimePicker, of which the designers set only the standard members.
Namespace WakoDateTimePicker
    Public Class WakoDateTimePicker
        Inherits System.Windows.Forms.DateTimePicker
    End Class
End Namespace
