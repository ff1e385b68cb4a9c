''' <summary>
''' Holds the seed-file record: eight fixed 1024-character strings, so one FilePut writes 8192
''' bytes, the record length the file is opened with.
''' </summary>
Module DataDefinitions

    Public Structure OutRec
        <VBFixedString(1024)> Dim Data1 As String
        <VBFixedString(1024)> Dim Data2 As String
        <VBFixedString(1024)> Dim Data3 As String
        <VBFixedString(1024)> Dim Data4 As String
        <VBFixedString(1024)> Dim Data5 As String
        <VBFixedString(1024)> Dim Data6 As String
        <VBFixedString(1024)> Dim Data7 As String
        <VBFixedString(1024)> Dim Data8 As String
    End Structure
End Module
