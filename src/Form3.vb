''' <summary>
''' Reports system information from WMI queries and the VisualBasic ComputerInfo class. GetInfo
''' answers one InfoTypes value per call, building both searchers each time and disposing them
''' before it returns. Form3_Load calls it twice to fill the processor and memory labels.
''' </summary>
Public Class Form3
    Enum InfoTypes

        OperatingSystemName
        ProcessorName
        AmountOfMemory
        VideocardName
        VideocardMem

    End Enum

    ''' <summary>
    ''' An InfoType matching none of the branches returns Nothing.
    ''' </summary>
    Public Function GetInfo(ByVal InfoType As InfoTypes) As String
        Dim ComputerInfo As New Microsoft.VisualBasic.Devices.ComputerInfo

        Dim returnvalue As String
        Dim processor As String
        Dim searcher As New Management.ManagementObjectSearcher _
         ("root\CIMV2", "SELECT * FROM Win32_VideoController")
        Dim searchPro As New Management.ManagementObjectSearcher _
        ("SELECT * FROM Win32_Processor")
        Dim vm, videocard As String
        If InfoType = InfoTypes.OperatingSystemName Then
            returnvalue = ComputerInfo.OSFullName
        ElseIf InfoType = InfoTypes.ProcessorName Then
            ' Each Win32_Processor instance overwrites processor, so with several processors the
            ' last one's name is returned. With no instances the result is Nothing.
            For Each queryObj As Management.ManagementObject In searchPro.Get
                processor = queryObj.GetPropertyValue("Name").ToString
            Next
            returnvalue = processor
        ElseIf InfoType = InfoTypes.AmountOfMemory Then
            ' Converts bytes to megabytes rounded to two places: 8,589,934,592 bytes gives "8192
            ' MB".
            returnvalue = Math.Round(ComputerInfo.TotalPhysicalMemory / 1024 / 1024, 2) & " MB"
        ElseIf InfoType = InfoTypes.VideocardName Then
            ' The last video controller's name wins; with no controllers the result is Nothing.
            For Each queryObj As Management.ManagementObject In searcher.Get
                videocard = queryObj.GetPropertyValue("Name").ToString
            Next
            returnvalue = videocard
        ElseIf InfoType = InfoTypes.VideocardMem Then
            For Each queryObj As Management.ManagementObject In searcher.Get
                ' A controller whose AdapterRAM is null makes ToString throw
                ' NullReferenceException.
                vm = queryObj.GetPropertyValue("AdapterRAM").ToString
            Next
            ' Val of an unset vm gives 0, so the result is "0 MB"; 1,073,741,824 bytes gives "1024
            ' MB".
            returnvalue = Math.Round(Val(vm) / 1024 / 1024, 2) & " MB"
        End If
        searcher.Dispose()
        searchPro.Dispose()
        GetInfo = returnvalue
    End Function

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label25.Hide()
        Label26.Hide()
        Label25.Show()
        ' The WMI query runs during Load, so the form appears only after it finishes.
        Label25.Text = GetInfo(InfoTypes.ProcessorName)
        Label26.Show()
        Label26.Text = GetInfo(InfoTypes.AmountOfMemory)
    End Sub
End Class
