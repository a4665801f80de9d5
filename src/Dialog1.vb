' Dialog1: znajdzSkale refreshes it under forma "Dialog"; nothing shows it.
Public Class Dialog1
    Inherits System.Windows.Forms.Form
End Class
