' Stand-in for WMI's System.Management, which is a Windows service: only the members Form3
' calls. It answers the two WMI classes the program queries from what this machine reports:
' Win32_Processor, one object a "Model name" line of lscpu; Win32_VideoController, one object a
' PCI display controller (class 0x03) under /sys/bus/pci/devices.
Namespace System.Management

    Public Class ManagementObjectSearcher
        Inherits ComponentModel.Component
        Private ReadOnly queryString As String

        Public Sub New(ByVal queryString As String)
            Me.queryString = queryString
        End Sub

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            Me.New(queryString)
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim className As String = queryString.Substring(queryString.ToUpperInvariant().LastIndexOf(" FROM ") + 6).Trim()
            Dim found As New List(Of ManagementObject)
            Select Case className.ToUpperInvariant()
                Case "WIN32_PROCESSOR"
                    Dim lscpu As New Diagnostics.ProcessStartInfo("lscpu") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                    lscpu.EnvironmentVariables("LC_ALL") = "C"
                    For Each line As String In Diagnostics.Process.Start(lscpu).StandardOutput.ReadToEnd().Split(ControlChars.Lf)
                        If line.StartsWith("Model name:") Then found.Add(New ManagementObject("Name", line.Substring(11).Trim()))
                    Next
                Case "WIN32_VIDEOCONTROLLER"
                    For Each device As String In IO.Directory.GetDirectories("/sys/bus/pci/devices")
                        If IO.File.ReadAllText(device & "/class").StartsWith("0x03") Then
                            ' No name database is read: the name is the PCI vendor and device ID, the memory the largest region.
                            Dim ram As Long = 0
                            For Each region As String In IO.File.ReadAllLines(device & "/resource")
                                Dim bounds() As String = region.Split(" "c)
                                ram = Math.Max(ram, Convert.ToInt64(bounds(1), 16) - Convert.ToInt64(bounds(0), 16) + 1)
                            Next
                            Dim name As String = "PCI " & IO.File.ReadAllText(device & "/vendor").Trim() & ":" & IO.File.ReadAllText(device & "/device").Trim()
                            found.Add(New ManagementObject("Name", name, "AdapterRAM", ram))
                        End If
                    Next
                Case Else
                    Throw New NotSupportedException("No stand-in for WMI class " & className)
            End Select
            Return New ManagementObjectCollection(found)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ObjectModel.ReadOnlyCollection(Of ManagementObject)

        Friend Sub New(ByVal objects As IList(Of ManagementObject))
            MyBase.New(objects)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)

        Friend Sub New(ByVal ParamArray namesAndValues() As Object)
            For i As Integer = 0 To namesAndValues.Length - 1 Step 2
                properties(namesAndValues(i)) = namesAndValues(i + 1)
            Next
        End Sub

        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            Return properties(propertyName)
        End Function
    End Class

End Namespace
