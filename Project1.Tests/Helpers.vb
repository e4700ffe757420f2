Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one long-lived STA thread, so every form the program makes lives on the
''' thread that made it, and modal dialogs run their message loops there.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private worker As Thread

    Public Sub Run(ByVal body As Action)
        If Thread.CurrentThread Is worker Then
            body()
            Return
        End If
        If worker Is Nothing Then
            worker = New Thread(Sub()
                                    For Each item As Action In work.GetConsumingEnumerable()
                                        item()
                                    Next
                                End Sub)
            worker.IsBackground = True
            worker.SetApartmentState(ApartmentState.STA)
            worker.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("UI work did not finish")
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets pending window messages run.</summary>
    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs that open while a job runs, as a user would: each one is handed to the
''' next answer in turn, and its caption is kept in Captions.
''' </summary>
Friend Class DialogDriver
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents ticker As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Sub New(ByVal ParamArray answers() As Action(Of Form))
        For Each a As Action(Of Form) In answers
            Me.answers.Enqueue(a)
        Next
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal AndAlso Not handled.Contains(f) Then
                handled.Add(f)
                Captions.Add(f.Text)
                Dim answer As Action(Of Form) = If(answers.Count > 0, answers.Dequeue(), Press("OK"))
                answer(f)
            End If
        Next
    End Sub

    ''' <summary>Presses the button whose caption, without its access key, is caption.</summary>
    Public Shared Function Press(ByVal caption As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim b As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = caption)
                   If b Is Nothing Then Throw New InvalidOperationException("No " & caption & " button on " & f.Text)
                   b.PerformClick()
               End Sub
    End Function

    ''' <summary>Types path into a file dialog's name box and presses its Open or Save button.</summary>
    Public Shared Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim nameBox As ComboBox = AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   nameBox.Text = path
                   Dim b As Button = AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = "Open" OrElse x.Text.Replace("&", "") = "Save")
                   b.PerformClick()
               End Sub
    End Function

    Public Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Stop()
        ticker.Dispose()
    End Sub
End Class
