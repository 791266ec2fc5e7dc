''' <summary>
''' The trial check at start and the registration dialog.
''' </summary>
Public Class RegistrationTests

    ''' <summary>
    ''' A first start, a trial that ran out, and a stored registration that its key does not pass:
    ''' none is registered, and each is shown the trial notice.
    ''' </summary>
    <Theory>
    <InlineData("")>
    <InlineData("PXDW&ES")>
    <InlineData("ABCDEFGHIJK")>
    Public Sub FirstStartLeavesEveryUnregisteredUserOnTrial(ByVal id As String)
        Ui.Run(Sub()
                   Dim wsh As Object = CreateObject("WScript.Shell")
                   ' The date goes through EncodeDateABC in the form FirstStart writes, so only
                   ' its age of twenty days sets this case apart.
                   If id = "PXDW&ES" Then
                       wsh.RegWrite("HKCU\" & Project & "\DATA629\DOC949", id, "REG_SZ")
                       wsh.RegWrite("HKCU\" & Project & "\DATA629\DOC948", EncodeDateABC(Now.AddDays(-20).ToString("yyyy/MM/dd")), "REG_SZ")
                   ElseIf id <> "" Then
                       wsh.RegWrite("HKCU\" & Project & "\DATA629\DOC949", id, "REG_SZ")
                       ' An id of 11 letters with a date field of forty A's must still leave
                       ' GoodUser False.
                       wsh.RegWrite("HKCU\" & Project & "\DATA629\DOC948", StrDup(40, "A"), "REG_SZ")
                   End If
                   ' Starting True shows that the start code itself cleared GoodUser.
                   GoodUser = True

                   ' Called without a Form1, these run the trial check and the notice in the order
                   ' Form1_Load uses.
                   FirstStart()
                   FirstOpenSub()

                   Assert.False(GoodUser)
                   Assert.Equal({"Form4"}, Ui.Said)
                   ' A first start writes the same value the expired case stored, and the other
                   ' ids stay as written.
                   Assert.Equal(If(id = "", "PXDW&ES", id), Ui.Stored(Project & "\DATA629", "DOC949"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Form9RefusesAShortKeyAndAWrongKey()
        Dim retryKeptOpen As Boolean
        Dim outcome As String = ""
        Ui.Run(Sub()
                   ' Form9 opens modally from the notice, so the Form9 handler runs while Form4 is
                   ' still open.
                   Ui.OnShow("Form4", Sub(f) CType(f, Form4).Button1.PerformClick())
                   Ui.OnShow("Form9", Sub(f)
                                          Dim reg As Form9 = CType(f, Form9)
                                          ' Eleven characters draw the too-few-characters message,
                                          ' and twenty-one draw the wrong-password one.
                                          reg.TextBox2.Text = "ABCDEFGHIJK"
                                          reg.Button1.PerformClick()
                                          reg.TextBox2.Text = "ABCDEFGHIJK0123456789"
                                          ' Answering Retry to the wrong-password message must
                                          ' leave Form9 visible, and answering Cancel is expected
                                          ' to put EXIT in TextBox3.
                                          Ui.Answers.Enqueue(DialogResult.Retry)
                                          reg.Button1.PerformClick()
                                          retryKeptOpen = reg.Visible
                                          Ui.Answers.Enqueue(DialogResult.Cancel)
                                          reg.Button1.PerformClick()
                                          outcome = reg.TextBox3.Text
                                      End Sub)
                   FirstStart()
                   FirstOpenSub()

                   ' Form4 comes last because the notice closes only after Form9 returns.
                   Assert.Equal({"十分な文字数が入力できていません", "パスワードが間違っています", "パスワードが間違っています", "Form4"}, Ui.Said)
                   Assert.True(retryKeptOpen)
                   Assert.Equal("EXIT", outcome)
                   Assert.False(GoodUser)
                   ' A refused key leaves the trial value as it was.
                   Assert.Equal("PXDW&ES", Ui.Stored(Project & "\DATA629", "DOC949"))
               End Sub)
    End Sub

End Class
