' Limits a row of text boxes, P12 through P22, to the characters 0 and 1 and moves focus between
' them as the user types. Each KeyPress handler first rejects every character that is not a digit.
' It then lets only 0 or 1 through and sends focus to the box numbered one lower, so entry runs
' from P22 down toward P11. Backspace is let through and sends focus one box higher, which
' reverses that walk. P15 keeps focus after a digit, and P14 and P22 keep focus after backspace,
' so the boxes form two chains: P11 to P14 and P15 to P22.
Imports System.Data.OleDb
Imports System.Resources
Imports System.Timers
Imports System.Web.UI
Imports System.Security


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A 0 or 1 typed here is kept and focus moves to P11. Backspace deletes here and focus moves
    ''' to P13.
    ''' </summary>
    Private Sub P12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P12.KeyPress

        ' Marking every non-digit as handled makes rejection the default, so the later branches
        ' only reopen the cases they allow. A space, punctuation mark or control key other than
        ' backspace leaves the handler still rejected.
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Char.IsNumber also accepts other Unicode digits, so the explicit checks for "1" and "0"
        ' are what restrict the box to binary input. For example, a 5 passes IsNumber but falls to
        ' the Else branch and is dropped.
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                ' Clearing Handled keeps the character in this box, because the key event is
                ' already being delivered here. The Focus call that follows only changes where the
                ' next key goes.
                e.Handled = False
                P11.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P11.Focus()
            Else
                e.Handled = True
            End If

        End If

        ' Backspace is a control character, so the first check rejected it. This branch re-allows
        ' only backspace, so the deletion happens here before focus steps up to P13.
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P13.Focus()
            End If
        End If

        ' Letters were already rejected by the first check, so this only adds a critical tip built
        ' from the Msg resource strings. Digits other than 0 and 1, and symbols, are dropped
        ' without any tip.
        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P12, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If


    End Sub
    ''' <summary>
    ''' Follows the same pattern one step along: a 0 or 1 sends focus to P12, and backspace sends it
    ''' to P14.
    ''' </summary>
    Private Sub P13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P13.KeyPress

        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P12.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P12.Focus()
            Else
                e.Handled = True
            End If

        End If

        ' Backspace here is what reaches P14, the last box of the lower chain in the backspace
        ' direction.
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P14.Focus()
            End If
        End If

        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P13, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
    ''' <summary>
    ''' P14 ends the backspace walk for the P11 to P14 chain. A 0 or 1 still passes focus to P13,
    ''' but backspace keeps focus in this box.
    ''' </summary>
    Private Sub P14_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P14.KeyPress
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P13.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P13.Focus()
            Else
                e.Handled = True
            End If

        End If
        ' Unlike most neighbouring boxes, this one lets every control character through, not only
        ' backspace, and none of them moves focus.
        If Char.IsControl(e.KeyChar) Then
            e.Handled = False
        End If

        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P14, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If
    End Sub
    ''' <summary>
    ''' P15 is the low end of the upper chain. A 0 or 1 is accepted but focus stays here rather than
    ''' moving to P14, so typing does not flow into the lower chain.
    ''' </summary>
    Private Sub P15_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P15.KeyPress
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        ' Both accepting branches set the same value and differ only in the character tested. No
        ' Focus call follows either branch.
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False

            ElseIf (e.KeyChar = "0") Then
                e.Handled = False

            Else
                e.Handled = True
            End If

        End If

        ' Backspace still moves up, to P16, so it can be used to walk back through the upper
        ' chain.
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P16.Focus()
            End If
        End If

        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P15, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If


    End Sub
    ''' <summary>
    ''' A 0 or 1 sends focus to P15, where the digit walk of the upper chain stops. Backspace sends
    ''' focus to P17.
    ''' </summary>
    Private Sub P16_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P16.KeyPress

        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P15.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P15.Focus()
            Else
                e.Handled = True
            End If

        End If

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P17.Focus()
            End If
        End If

        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P16, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
    ''' <summary>
    ''' A 0 or 1 sends focus to P16, and backspace sends it to P18.
    ''' </summary>
    Private Sub P17_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P17.KeyPress

        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P16.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P16.Focus()
            Else
                e.Handled = True
            End If

        End If

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P18.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P17, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If


    End Sub
    ''' <summary>
    ''' A 0 or 1 sends focus to P17, and backspace sends it to P19.
    ''' </summary>
    Private Sub P18_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P18.KeyPress

        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P17.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P17.Focus()
            Else
                e.Handled = True
            End If

        End If

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P19.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P18, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If


    End Sub
    ''' <summary>
    ''' A 0 or 1 sends focus to P18, and backspace sends it to P20.
    ''' </summary>
    Private Sub P19_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P19.KeyPress
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P18.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P18.Focus()
            Else
                e.Handled = True
            End If


        End If

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P20.Focus()
            End If
        End If

        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P19, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
    ''' <summary>
    ''' A 0 or 1 sends focus to P19, and backspace sends it to P21.
    ''' </summary>
    Private Sub P20_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P20.KeyPress

        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P19.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P19.Focus()
            Else
                e.Handled = True
            End If

        End If

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P21.Focus()
            End If
        End If
        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P20, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If

    End Sub
    ''' <summary>
    ''' A 0 or 1 sends focus to P20. Backspace sends it to P22, the top box, which does not pass
    ''' backspace any further.
    ''' </summary>
    Private Sub P21_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P21.KeyPress
        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P20.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P20.Focus()
            Else
                e.Handled = True
            End If


        End If

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(Keys.Back) Then
                e.Handled = False
                P22.Focus()
            End If
        End If

        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P21, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If


    End Sub
    ''' <summary>
    ''' P22 is where digit entry for the upper chain begins. The first 0 or 1 typed here moves focus
    ''' to P21, and from there each digit steps one box lower until P15.
    ''' </summary>
    Private Sub P22_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles P22.KeyPress

        If Not Char.IsNumber(e.KeyChar) Then
            e.Handled = True
        End If
        If (Char.IsNumber(e.KeyChar)) Then
            If (e.KeyChar = "1") Then
                e.Handled = False
                P21.Focus()
            ElseIf (e.KeyChar = "0") Then
                e.Handled = False
                P21.Focus()
            Else
                e.Handled = True
            End If

        End If

        ' Any control key, backspace included, is accepted here and focus does not change. This is
        ' what stops the backspace walk at the top box.
        If Char.IsControl(e.KeyChar) Then
            e.Handled = False
        End If

        ' The tip is anchored to P22 itself, as each handler anchors its tip to its own box.
        If Char.IsLetter(e.KeyChar) Then
            BallonTip.ShowEditTip(P22, Msg.GetString("Msg18"), Msg.GetString("Msg19") + vbCrLf + Msg.GetString("Msg21"), BallonTip.BallonTipIcons.Critical)
        End If


    End Sub

End Class
