''' <summary>
''' Hosts the GetConnectionsStrings service, prints its first endpoint address, and stays open until
''' Enter is pressed.
''' </summary>
Module Program
    Sub Main()
        Using host As New ServiceHost(GetType(GetConnectionsStrings))
            host.Open()
            Console.WriteLine("Listening on " & host.Description.Endpoints(0).Address.ToString() & "; press Enter to stop.")
            Console.ReadLine()
        End Using
    End Sub
End Module
