' The calling program's part: mono GetSnomedExample.exe "<connection string>" <ICD code> "<ICD description>" <SNOMED code>
Imports System.Data.SqlClient
Imports melralin.solutions.chirowrite.CWGlobals
Imports melralin.solutions.globals.swglobals

Module Program
    <STAThread>
    Sub Main(ByVal args As String())
        gDBConnection1 = New SqlConnection(args(0))
        Dim snomed As Long = args(3)
        Using dialog As New GetSnomed(args(1), args(2), snomed)
            dialog.ShowDialog()
            Console.WriteLine(dialog.SNOMEDCode & " " & dialog.Description)
        End Using
    End Sub
End Module
