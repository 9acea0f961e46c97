''' <summary>
''' Asks what to do with a provisional booking whose text is in Label1: Yes takes the payment, No
''' deletes the appointment and the sale, Ignore hides it, Cancel does nothing.
''' </summary>
Public Class DialogoNotifica
End Class
