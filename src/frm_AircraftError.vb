Public Class frm_AircraftError
    ' Error list of the loaded aircraft; the main form fills RichTextBox1 from ThisErrorList.
End Class
