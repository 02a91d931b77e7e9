<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts CompMan as the program does, from a working folder of its own, and answers the modal
''' dialogs it opens: message boxes are noted and closed, any other dialog goes to OnDialog.
''' </summary>
Public Class Session
    Implements IDisposable

    Public ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "CompMan" & Guid.NewGuid().ToString("N"))).FullName
    Public Form As CompMan
    Public ReadOnly Messages As New List(Of String)
    Public OnDialog As Action(Of Form) = Sub(f) f.Close()
    Private WithEvents Answer As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Copies shipped day files into a folder under Work, the last day first, so that the folder
    ''' does not hold them in name order.
    ''' </summary>
    Public Function Days(ByVal folder As String, ByVal ParamArray nums() As Integer) As String
        Dim dir = Directory.CreateDirectory(Path.Combine(Work, folder)).FullName
        For Each n In nums.Reverse()
            Dim name = "DAY" & n.ToString("00") & ".csv"
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "days", name), Path.Combine(dir, name))
        Next
        Return dir
    End Function

    ''' <summary>
    ''' CSV folder, HTM folder, Day-Title, Total-Title, BestOf, BestOf %, F-Average, factors.
    ''' </summary>
    Public Sub Settings(ByVal ParamArray lines() As String)
        File.WriteAllLines(Path.Combine(Work, "CompMan.set"), lines)
    End Sub

    Public Function Start() As CompMan
        Environment.CurrentDirectory = Work
        Form = New CompMan
        Answer.Start()
        Form.Show()
        Return Form
    End Function

    Public Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(Form.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Click(ByVal name As String)
        Find(Of Button)(name).PerformClick()
    End Sub

    Public Function Rows(ByVal grid As String) As DataGridViewRow()
        Return Find(Of DataGridView)(grid).Rows.Cast(Of DataGridViewRow).ToArray()
    End Function

    Public Function Column(ByVal grid As String, ByVal col As String) As String()
        Return Rows(grid).Select(Function(r) Convert.ToString(r.Cells(col).Value)).ToArray()
    End Function

    Private Sub Answer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answer.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            If f Is Form OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            Else
                OnDialog(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer.Stop()
        If Form IsNot Nothing Then Form.Dispose()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Directory.Delete(Work, True)
    End Sub
End Class
