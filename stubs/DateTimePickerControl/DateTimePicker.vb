' Stand-in for the outside DateTimePickerControl library, which no package registry serves.
' It holds only what frmLeague_add and frmCL_add use (New, Location, Size, Format, Value, being
' added to a parent) and hands the work on to the Windows Forms DateTimePicker.

Public Enum DateTimePickerFormat
    [Long] = 1
    [Short] = 2
End Enum

Public Class DateTimePicker
    Inherits System.Windows.Forms.DateTimePicker

    Public Shadows Property Format() As DateTimePickerFormat
        Get
            Return CType(MyBase.Format, DateTimePickerFormat)
        End Get
        Set(ByVal value As DateTimePickerFormat)
            MyBase.Format = CType(value, System.Windows.Forms.DateTimePickerFormat)
        End Set
    End Property
End Class
