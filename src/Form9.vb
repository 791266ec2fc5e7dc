' Registration dialog that checks an ID and key with UserCheck and stores them under the current
' user's registry key. twokey5 chooses between two input formats (check1 and check2). Success sets
' GoodUser, calls Set_MuxF(&H13, True), writes "OK" into TextBox3 and closes. Cancelling a failure
' or pressing Button3 writes "EXIT" instead, so TextBox3 holds the outcome when the form closes.
' TryWho reads the stored values back and sorts them into trial, registered or error results.
Imports System
Imports System.Threading

Public Class Form9
    Inherits Form

    ''' <summary>
    ''' Set by the caller before the form loads. Form9_Load uses it to show the separate ID field,
    ''' and Button1 uses it to pick check2 over check1.
    ''' </summary>
    Public twokey5 As Boolean = False

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If twokey5 = True Then
            check2()
        Else
            check1()
        End If
    End Sub

    ''' <summary>
    ''' The single-field format ignores TextBox1: the code in TextBox2 holds the 11-character ID
    ''' followed by the key.
    ''' </summary>
    Private Sub check1()
        Dim UID As String
        Dim Ukey As String
        Dim Ukey2 As String
        Dim Usoft As String
        Dim ReturnValue As MsgBoxResult
        Dim WS As Object
        Dim iMuxF As Integer
        Dim bMcheck As Boolean

        UID = TextBox1.Text
        Ukey = TextBox2.Text
        ' At least 12 characters are needed so the key keeps one character. A 15-character entry
        ' gives an 11-character ID and a 4-character key.
        If Ukey.Length < 12 Then
            MsgBox("十分な文字数が入力できていません", MsgBoxStyle.OkOnly, "認証の状態")
            Exit Sub
        End If
        UID = Ukey.Substring(0, 11)
        Ukey = Ukey.Substring(11)
        Ukey2 = Ukey
        Usoft = TextBox4.Text
        ' The stored values are the ID and the undecoded key text, which TryWho later reads back
        ' and checks the same way.
        If Ukey2.Length > 0 And UserCheck(UID, Ukey2, Usoft) = True Then
            WS = CreateObject("WScript.Shell")
            WS.RegWrite("HKCU\Software\LANLARO\GlassClock\DATA629\DOC949", UID, "REG_SZ")
            WS.RegWrite("HKCU\Software\LANLARO\GlassClock\DATA629\DOC948", Ukey, "REG_SZ")
            WS = Nothing
            MsgBox("正規のユーザーで認証します", MsgBoxStyle.OkOnly, "正規のユーザー")
            GoodUser = True
            Thread.Sleep(100)
            iMuxF = &H13
            bMcheck = True
            Set_MuxF(iMuxF, bMcheck)
        Else
            ReturnValue = MsgBox("パスワードが間違っています", MsgBoxStyle.RetryCancel, "ユーザー認証の失敗")
            Thread.Sleep(1000)
            ' Retry just returns and leaves the dialog open for another try. Only Cancel records
            ' failure with Set_MuxF(&H13, False) and closes.
            If ReturnValue = MsgBoxResult.Retry Then
                Exit Sub
            Else
                TextBox3.Text = "EXIT"
                iMuxF = &H13
                bMcheck = False
                Set_MuxF(iMuxF, bMcheck)
                Me.Close()
                Exit Sub
            End If
        End If
        TextBox3.Text = "OK"
        Me.Close()
    End Sub

    ''' <summary>
    ''' The two-field format puts "G" in front of the TextBox1 ID and decodes the key with MidD
    ''' before checking. It checks against TextBox5 instead of TextBox4.
    ''' </summary>
    Private Sub check2()
        Dim UID As String
        Dim Ukey As String
        Dim Ukey2 As String
        Dim Usoft As String
        Dim ReturnValue As MsgBoxResult
        Dim WS As Object
        Dim iMuxF As Integer
        Dim bMcheck As Boolean

        UID = "G" + TextBox1.Text
        Ukey = TextBox2.Text
        If UID = "" AndAlso Ukey = "" Then
            MsgBox("なにも書かれていません", MsgBoxStyle.OkOnly, "認証の状態")
            Exit Sub
        End If
        Ukey2 = MidD(Ukey)
        Usoft = TextBox5.Text
        If Ukey2.Length > 0 And UserCheck(UID, Ukey2, Usoft) = True Then
            WS = CreateObject("WScript.Shell")
            WS.RegWrite("HKCU\Software\LANLARO\GlassClock\DATA629\DOC949", UID, "REG_SZ")
            WS.RegWrite("HKCU\Software\LANLARO\GlassClock\DATA629\DOC948", Ukey, "REG_SZ")
            WS = Nothing
            MsgBox("正規のユーザーで認証します", MsgBoxStyle.OkOnly, "正規のユーザー")
            GoodUser = True
            Thread.Sleep(100)
            iMuxF = &H13
            bMcheck = True
            Set_MuxF(iMuxF, bMcheck)
        Else
            ReturnValue = MsgBox("パスワードが間違っています", MsgBoxStyle.RetryCancel, "ユーザー認証の失敗")
            Thread.Sleep(1000)
            If ReturnValue = MsgBoxResult.Retry Then
                Exit Sub
            Else
                TextBox3.Text = "EXIT"
                iMuxF = &H13
                bMcheck = False
                Set_MuxF(iMuxF, bMcheck)
                Me.Close()
                Exit Sub
            End If
        End If
        TextBox3.Text = "OK"
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox3.Text = "EXIT"
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        System.Diagnostics.Process.Start("http://shop.vector.co.jp/service/servlet/NCart.Add?ITEM_NO=SR085120&site=v")
    End Sub

    Private Sub Form9_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If twokey5 = True Then
            Label1.Visible = True
            TextBox1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Enables Button3 according to exiton. Button1 is disabled when both stored registry values
    ''' read back non-empty. Read errors are swallowed, so UID and Ukey keep whatever was last
    ''' assigned.
    ''' </summary>
    Private Sub ninsyo(ByRef exiton As Boolean)
        Dim UID As String
        Dim Ukey As String
        Dim S1 As Object

        Ukey = ""
        Button3.Enabled = exiton
        UID = ""
        Try
            UID = "empty"
            Ukey = "empty"
            S1 = CreateObject("WScript.Shell")
            UID = "empty"
            UID = S1.RegRead("HKCU\Software\LANLARO\GlassClock\DATA629\DOC949")
            MsgBox(UID)
            Ukey = "empty"
            Ukey = S1.RegRead("HKCU\Software\LANLARO\GlassClock\DATA629\DOC948")
            S1 = Nothing
        Catch ex As Exception
        End Try
        If Not UID = "" AndAlso Not Ukey = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The result is one of "tryuser", "tryover", "ErrorUser" or the stored ID when it passes
    ''' UserCheck.
    ''' </summary>
    Private Function TryWho() As String
        Dim liUID As String
        Dim liKey As String
        Dim liKey2 As String
        Dim lidate As Date
        Dim Usoft As String

        liUID = "empty"
        liKey = "empty"
        ' Only ApplicationException is caught here, so other errors from creating the shell object
        ' or reading the registry reach the caller.
        Try
            Dim WS As Object
            WS = CreateObject("WScript.Shell")
            liUID = "empty"
            liUID = WS.RegRead("HKCU\Software\LANLARO\GlassClock\DATA629\DOC949")
            liKey = "empty"
            liKey = WS.RegRead("HKCU\Software\LANLARO\GlassClock\DATA629\DOC948")
            WS = Nothing
        Catch ex As ApplicationException
        End Try
        ' This fixed ID marks a trial. The stored key is decoded to a date with
        ' DecodeABCDateObjAdd and the 14.0 argument, then compared with today.
        If liUID = "PXDW&ES" Then
            lidate = DecodeABCDateObjAdd(liKey, 14.0R)
            ' The sentinel date from the decoder is treated as an unreadable key.
            If lidate = CDate("1900/01/01") Then
                TryWho = "ErrorUser"
            ElseIf lidate < Now.Date Then
                TryWho = "tryover"
            Else
                TryWho = "tryuser"
            End If
        Else
            liKey2 = MidD(liKey)
            ' An 11-character ID is in check1's format and is checked against TextBox4. Any other
            ' length, such as check2's "G"-prefixed IDs, uses TextBox5.
            If liUID.Length = 11 Then
                Usoft = TextBox4.Text
            Else
                Usoft = TextBox5.Text
            End If
            If liKey2.Length > 0 Then
                If UserCheck(liUID, liKey2, Usoft) Then
                    TryWho = liUID
                Else
                    TryWho = "ErrorUser"
                End If
            Else
                TryWho = "ErrorUser"
            End If
        End If
        Exit Function
    End Function

End Class
