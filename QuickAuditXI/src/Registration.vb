Imports Microsoft.Win32
Public Class Registration

    ''' <summary>
    ''' Loads the rich-text licence file from the application folder and selects RB2, which disables
    ''' REG_OK until RB1 is chosen; any load failure is logged through Update_Log rather than shown.
    ''' </summary>
    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            REG_RULES.LoadFile(Application.StartupPath & "\licence.rtf", RichTextBoxStreamType.RichText)
            RB2.Checked = True
        Catch ex As Exception
            Update_Log("Error", "An Error Occured:  " & ex.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' RB2 and RB1 toggle REG_OK, so the key can be submitted only while RB1 is checked.
    ''' </summary>
    Private Sub RB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB2.CheckedChanged
        REG_OK.Enabled = False
    End Sub

    Private Sub RB1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1.CheckedChanged
        REG_OK.Enabled = True
    End Sub

    Private Sub REG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REG_OK.Click
        ' Joins the four key boxes with dashes before uppercasing, so four 4-character parts give
        ' 4*4+3 = 19 characters.
        Dim KEY As String = KEY1.Text & "-" & KEY2.Text & "-" & KEY3.Text & "-" & KEY4.Text
        Dim RSP As Boolean
        Dim REG_KEY As Microsoft.Win32.RegistryKey
        KEY = UCase(KEY)
        ' Only a joined key of exactly 19 characters reaches Validate_Key with the name; any other
        ' length shows the same rejection message.
        If Len(KEY) = 19 Then
            RSP = Validate_Key(REG_NAME.Text, KEY)
            If RSP Then
                ' On a valid key, the name and the uppercased key are stored as string values
                ' under the program's HKLM subkey, opened writable.
                REG_KEY = Registry.LocalMachine.OpenSubKey("Software\PellaTro\Quick Audit XI", True)
                REG_KEY.SetValue("Registration_Name", REG_NAME.Text, RegistryValueKind.String)
                REG_KEY.SetValue("Registration_Key", KEY, RegistryValueKind.String)
                REG_KEY.Close()
            Else
                MsgBox("The registration information provided are not correct!")

            End If
        Else
            MsgBox("The registration information provided are not correct!")

        End If
        ' The form closes in every case, including after a rejected key, so the user must reopen
        ' it to retry.
        Me.Close()
    End Sub

    Private Sub REG_CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REG_CANCEL.Click
        Me.Close()
    End Sub

    Private Sub REG_RULES_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REG_RULES.TextChanged

    End Sub

    ''' <summary>
    ''' Each of the first three key boxes moves focus to the next once it holds four or more
    ''' characters, letting a key be typed straight through.
    ''' </summary>
    Private Sub KEY1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY1.TextChanged
        If KEY1.Text.Length >= 4 Then
            KEY2.Focus()
        End If
    End Sub

    Private Sub KEY2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY2.TextChanged
        If KEY2.Text.Length >= 4 Then
            KEY3.Focus()
        End If
    End Sub

    Private Sub KEY3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY3.TextChanged
        If KEY3.Text.Length >= 4 Then
            KEY4.Focus()
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Starts a process from the link label's own text, so the shell opens whatever address the
        ' label shows.
        System.Diagnostics.Process.Start(Me.LinkLabel1.Text)
    End Sub
End Class
