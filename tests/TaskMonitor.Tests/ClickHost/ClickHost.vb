' Creates Form1 as the program does, shows it (Load runs) and clicks the named buttons in order.
' Returns 3 if no click ended the process.
Module ClickHost
    Function Main(args As String()) As Integer
        Dim form As New Task_Monitor.Form1()
        form.Show()
        For Each name In args
            CType(form.Controls.Find(name, True)(0), Button).PerformClick()
        Next
        Return 3
    End Function
End Module
