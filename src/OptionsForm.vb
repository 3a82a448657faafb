''' <summary>
''' Tools > Options. OK and Cancel close the dialog through their DialogResult; Form1 reads
''' DateTimePicker1 on OK.
''' </summary>
Public Class OptionsForm

End Class
