<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the real Form1 as the program shows it, answers its dialogs and reads its private state.
''' </summary>
Module Spil
    ''' <summary>
    ''' Sets the DialogResult of the dialog with this title as soon as it opens.
    ''' </summary>
    Sub Svar(titel As String, resultat As DialogResult)
        Dim ur As New Timer With {.Interval = 50}
        AddHandler ur.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.Text = titel Then
                                        ur.Stop()
                                        f.DialogResult = resultat
                                        Exit For
                                    End If
                                Next
                            End Sub
        ur.Start()
    End Sub

    Function Start(resultat As DialogResult) As Form1
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Svar("Vælg før du begynder", resultat)
        Dim f As New Form1()
        f.Show()
        Return f
    End Function

    Function Felt(f As Form1, navn As String) As Object
        Return GetType(Form1).GetField(navn, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Sub SætFelt(f As Form1, navn As String, værdi As Object)
        GetType(Form1).GetField(navn, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, værdi)
    End Sub

    ''' <summary>
    ''' Clicks the speaker picture, which plays a word.
    ''' </summary>
    Sub Afspil(f As Form1)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Controls("PictureBox4"), {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The answer button that holds the played word, or one that doesn't.
    ''' </summary>
    Function Knap(f As Form1, rigtig As Boolean) As Button
        For Each navn In {"Button1", "Button2", "Button3"}
            If (f.Controls(navn).Text = f.Controls("Testlabel").Text) = rigtig Then Return f.Controls(navn)
        Next
        Return Nothing
    End Function

    Function Farve(billede As Image) As Color
        Return CType(billede, Bitmap).GetPixel(50, 60)
    End Function
End Module
