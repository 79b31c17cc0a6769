' Stand-in for the vendor's AutoUpdate.exe (its installer, which can't be had), served by
' stubs/vendorserver. It installs nothing: it only records that it ran, appending the time and
' its arguments as one line to the file named by AUTOUPDATE_RECORD, or else to
' AutoUpdate.record.txt beside itself, and exits.
Module AutoUpdate

    Sub Main(ByVal args As String())
        Dim record As String = Environment.GetEnvironmentVariable("AUTOUPDATE_RECORD")
        If String.IsNullOrEmpty(record) Then
            record = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoUpdate.record.txt")
        End If
        File.AppendAllText(record, DateTime.Now.ToString("s") & " " & String.Join(" ", args) & Environment.NewLine)
    End Sub

End Module
