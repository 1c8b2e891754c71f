Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The database of the tests: PriteVik emptied and filled with stubs/sample.sql before each test.
''' </summary>
Public Module Db
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "..", "..", "..", ".."))

    Public Sub Reset()
        For Each table In {"Customers", "CustomerTypes", "Modules", "CustomerModules", "Products", "ProductVersions", "CustomerProducts", "CountyServerInfo", "CountyWorkstationDetail"}
            Exec("TRUNCATE TABLE " & table)
        Next
        For Each statement In File.ReadAllText(Path.Combine(Root, "stubs", "sample.sql")).Split(";"c)
            If statement.Contains("INSERT") Then Exec(statement.Substring(statement.IndexOf("INSERT")))
        Next
    End Sub

    Public Sub Exec(sql As String, ParamArray values() As Object)
        Using con As New OdbcConnection(BelvaNex.DataModule.ConnectionString), cmd As New OdbcCommand(sql, con)
            For Each v In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The rows of a query, each as its columns' text joined with "|".
    ''' </summary>
    Public Function Rows(sql As String) As List(Of String)
        Dim result As New List(Of String)
        Using con As New OdbcConnection(BelvaNex.DataModule.ConnectionString), cmd As New OdbcCommand(sql, con)
            con.Open()
            Using rs = cmd.ExecuteReader()
                While rs.Read()
                    result.Add(String.Join("|", Enumerable.Range(0, rs.FieldCount).Select(Function(i) Convert.ToString(rs(i)))))
                End While
            End Using
        End Using
        Return result
    End Function
End Module

''' <summary>
''' Answers the program's modal windows as a user would.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' Runs answer on the next window that opens, once it shows.
    ''' </summary>
    Public Sub OnNextWindow(answer As Action(Of Form))
        Dim known = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               Dim shown = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not known.Contains(f) AndAlso f.Visible)
                               If shown IsNot Nothing Then
                                   t.Dispose()
                                   answer(shown)
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Answers the next message box with result and adds its text to seen.
    ''' </summary>
    Public Sub AnswerMessage(result As DialogResult, seen As List(Of String))
        OnNextWindow(Sub(box)
                         seen.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                         box.DialogResult = result
                     End Sub)
    End Sub

    ''' <summary>
    ''' Calls a control's protected event method, as a click on it does.
    ''' </summary>
    Public Sub Raise(control As Object, method As String, e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub
End Module
