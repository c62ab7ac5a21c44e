''' <summary>
''' Wait panel shown while the export builds its tables. The caller sets the title and state
''' texts, hides the options and closes it when done.
''' </summary>
Friend Class pant_input

End Class
