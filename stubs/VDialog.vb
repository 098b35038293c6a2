' Stand-in for LukeSw.Windows.Forms' VDialog task dialog, with only the members FrmOptions uses:
' Show displays a plain modal Windows Forms dialog.

Namespace LukeSw.Windows.Forms

    Public Enum VDialogResult
        None
        OK
    End Enum

    Public Enum VDialogIcon
        None
        [Error]
    End Enum

    Public Enum VDialogDefaultButton
        Button1
    End Enum

    Public Class VDialogButton
        Public Sub New(result As VDialogResult)
            Me.Result = result
        End Sub

        Public ReadOnly Property Result As VDialogResult
    End Class

    Public Class VDialog
        Public Property WindowTitle As String
        Public Property MainInstruction As String
        Public Property Content As String
        Public Property MainIcon As VDialogIcon
        Public Property DefaultButton As VDialogDefaultButton
        Public Property Buttons As VDialogButton()
        Public Property FooterText As String

        ''' <summary>
        ''' Shows the dialog modally and returns the result of the button pressed, None when it is
        ''' closed without one.
        ''' </summary>
        Public Function Show() As VDialogResult
            Dim pressed = VDialogResult.None
            Using dialog As New Form With {.Text = WindowTitle, .FormBorderStyle = FormBorderStyle.FixedDialog,
                    .MaximizeBox = False, .MinimizeBox = False, .ShowInTaskbar = False,
                    .StartPosition = FormStartPosition.CenterScreen, .AutoSize = True,
                    .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim layout As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .Padding = New Padding(10)}
                If MainIcon = VDialogIcon.Error Then
                    ' Only the Error icon gets a picture here, and this stub's VDialogIcon has no
                    ' other icon members.
                    layout.Controls.Add(New PictureBox With {.Image = SystemIcons.Error.ToBitmap, .Size = New Size(32, 32)}, 0, 0)
                End If
                layout.Controls.Add(New Label With {.Text = MainInstruction, .AutoSize = True,
                    .Font = New Font(dialog.Font, FontStyle.Bold)}, 1, 0)
                layout.Controls.Add(New Label With {.Text = Content, .AutoSize = True}, 1, 1)
                Dim buttonRow As New FlowLayoutPanel With {.AutoSize = True, .Anchor = AnchorStyles.Right}
                For Each choice In Buttons
                    Dim button As New Button With {.Text = choice.Result.ToString, .DialogResult = DialogResult.OK}
                    AddHandler button.Click, Sub() pressed = choice.Result
                    buttonRow.Controls.Add(button)
                Next
                layout.Controls.Add(buttonRow, 1, 2)
                layout.Controls.Add(New Label With {.Text = FooterText, .AutoSize = True}, 1, 3)
                dialog.Controls.Add(layout)
                dialog.AcceptButton = buttonRow.Controls(DefaultButton)
                dialog.ShowDialog()
            End Using
            Return pressed
        End Function
    End Class

End Namespace
