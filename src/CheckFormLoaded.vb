''' <summary>
''' Holds the open options window, keyed by form name. IEModule opens a new one only while Forms is
''' empty, so one options window is open at a time.
''' </summary>
Public Class CheckFormLoaded

    Public Shared Forms As New Generic.Dictionary(Of String, Form)
End Class
