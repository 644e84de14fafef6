''' <summary>
''' Stand-in for the mail program (Outlook, reached by CreateObject("Outlook.Application")), which
''' this machine lacks. Compiled into the program only when the build is not on Windows. Its mail
''' item shows the composed mail by writing it to the standard output.
''' </summary>
<Runtime.InteropServices.ProgId("Outlook.Application")>
Public Class OutlookApplication

    Public Function CreateItem(ByVal itemType As Integer) As Object
        Return New OutlookMailItem()
    End Function
End Class

Public Class OutlookMailItem
    Public Property [To] As String
    Public Property Subject As String
    Public Property Body As String

    ''' <summary>Shows the mail, and says so.</summary>
    Public Function Display(Optional ByVal modal As Boolean = False) As Boolean
        Console.WriteLine("To: " + [To])
        Console.WriteLine("Subject: " + Subject)
        Console.WriteLine(Body)
        Return True
    End Function
End Class
