Namespace Tools

    Public Module Public_MDLS

        Private Tip As ToolTip

        ''' <summary>
        ''' Shows a balloon on a control for Duration milliseconds: titled LblCap and saying
        ''' StringMSG, or just saying LblCap when StringMSG is empty.
        ''' </summary>
        Public Sub PM_EmptyError(ByVal Textbox As Object, ByVal LblCap As String, ByVal StringMSG As String, ByVal Duration As Integer, ByVal MyToolTipIcon As ToolTipIcon)
            Dim C As Control = TryCast(Textbox, Control)
            If C Is Nothing OrElse Not C.IsHandleCreated Then Exit Sub
            ' A new tip each time: Mono's tip window goes with the first form it was shown on.
            If Tip IsNot Nothing Then Tip.Dispose()
            Tip = New ToolTip With {.IsBalloon = True}
            Tip.ToolTipIcon = MyToolTipIcon
            If StringMSG = "" Then
                Tip.ToolTipTitle = ""
                StringMSG = LblCap
            Else
                Tip.ToolTipTitle = LblCap
            End If
            Tip.Show(StringMSG, C, C.Width \ 2, C.Height \ 2, Duration)
        End Sub

        ''' <summary>The connection details of a SQL Server database.</summary>
        Public Class SQL_Conn
            Public Property db_Server As String
            Public Property db_Database As String
            Public Property db_Username As String
            Public Property db_Pass As String
        End Class

    End Module

End Namespace
