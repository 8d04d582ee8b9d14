Module Module1
    ' The names list bound to the main window's grid; frmmain_Load adds its ID and Name columns.
    Public dt As New DataTable
    ' Settings.txt read as rows of its "item;settings" columns.
    Public dts As New DataTable
    ' The background image's file name in the background folder.
    Public pic As String
End Module
