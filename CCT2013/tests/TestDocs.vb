''' <summary>
''' The documents folder the tests start the program on (App.config points DocumentDirectory at
''' it), made as the start command makes it: the blank and working databases from the schema.
''' </summary>
Public Module TestDocs
    Public ReadOnly Folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestDocs")

    Public Function DBFile(ByVal sName As String) As String
        Return Path.Combine(Folder, "DB", sName & ".mdb")
    End Function

    ''' <summary>Stops the running start, if any, and makes an empty documents folder.</summary>
    Public Sub Fresh()
        CloseDatabases()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Path.Combine(Folder, "DB"))
        MakeDatabase(DBFile("blank2013"))
        MakeDatabase(DBFile("working2013"))
    End Sub

    Public Sub MakeDatabase(ByVal sFile As String)
        File.Create(sFile).Close()
        Dim Conn As ADODB.Connection = Open(sFile)
        Conn.Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DB", "blank2013.sql")))
        Conn.Close()
    End Sub

    Public Function Open(ByVal sFile As String) As ADODB.Connection
        Dim Conn As New ADODB.Connection
        Conn.Open("Data Source=" & sFile)
        Return Conn
    End Function

    ''' <summary>
    ''' Starts the program's globals on the test folder, as the program's start does, with no
    ''' sheet of an earlier test left open.
    ''' </summary>
    Public Sub Start()
        CloseDatabases()
        GlobalVars.InitGlobalVars()
        FormStack.GotoMainPage(frmStartScreen.DefInstance)
        System.Windows.Forms.Application.DoEvents()
        For Each Sheet As System.Windows.Forms.Form In New List(Of System.Windows.Forms.Form)(System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form))
            Sheet.Hide()
        Next
    End Sub

    Private Sub CloseDatabases()
        For Each Conn As ADODB.Connection In New ADODB.Connection() {GlobalVars.Final2013, GlobalVars.Working2013}
            If Conn IsNot Nothing AndAlso Conn.State = 1 Then Conn.Close()
        Next
    End Sub
End Module
