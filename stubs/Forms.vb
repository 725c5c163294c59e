' Stand-ins for the maker's forms helpers (RenleTro.Windows.Forms and RenleTro): a large message box,
' a form validator, the on-screen keyboard button and the password hash.
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms

Namespace RenleTro.Windows.Forms

    Public NotInheritable Class BigMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon,
                                    defaultButton As MessageBoxDefaultButton, options As MessageBoxOptions) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton, options)
        End Function
    End Class

    ''' <summary>
    ''' Keeps a rule for each registered text box. IsValid checks the control's text against it and,
    ''' when it fails, points MovingFocusToControl at the control and focuses it.
    ''' </summary>
    Public Class FormValidator
        Public Event MovingFocusToControl(Ctrl As Control)

        Private ReadOnly mRules As New Dictionary(Of Control, Func(Of String, Boolean))

        Public Sub AddNotBlank(control As Control, value As String)
            Register(control, value, False, False, Function(t) True)
        End Sub

        Public Sub AddInteger(control As Control, value As Integer, min As Integer, max As Integer, allowBlank As Boolean, selectAllOnFocus As Boolean)
            Register(control, value.ToString(CultureInfo.CurrentCulture), allowBlank, selectAllOnFocus,
                     Function(t)
                         Dim n As Integer
                         Return Integer.TryParse(t, NumberStyles.Integer, CultureInfo.CurrentCulture, n) AndAlso n >= min AndAlso n <= max
                     End Function)
        End Sub

        Public Sub AddDouble(control As Control, value As Double, min As Double, max As Double, decimals As Integer, allowBlank As Boolean, selectAllOnFocus As Boolean)
            Register(control, value.ToString(CultureInfo.CurrentCulture), allowBlank, selectAllOnFocus,
                     Function(t)
                         Dim n As Double
                         If Not Double.TryParse(t, NumberStyles.Float, CultureInfo.CurrentCulture, n) Then Return False
                         Return n >= min AndAlso n <= max AndAlso Math.Round(n, decimals) = n
                     End Function)
        End Sub

        ''' <summary>The hint is shown as the control's tool tip.</summary>
        Public Sub AddCustomRegEx(control As Control, value As String, hint As String, allowBlank As Boolean)
            Register(control, value, allowBlank, False, Function(t) True)
            mToolTip.SetToolTip(control, hint)
        End Sub

        Private ReadOnly mToolTip As New ToolTip()

        Private Sub Register(control As Control, value As String, allowBlank As Boolean, selectAllOnFocus As Boolean, rule As Func(Of String, Boolean))
            control.Text = value
            mRules(control) = Function(t) If(t.Trim() = "", allowBlank, rule(t.Trim()))
            If selectAllOnFocus AndAlso TypeOf control Is TextBox Then
                AddHandler control.Enter, Sub(s, e) CType(s, TextBox).SelectAll()
            End If
        End Sub

        Public Function IsValid(control As Control) As Boolean
            Dim rule As Func(Of String, Boolean) = Nothing
            If Not mRules.TryGetValue(control, rule) OrElse rule(control.Text) Then Return True
            RaiseEvent MovingFocusToControl(control)
            control.Focus()
            Return False
        End Function
    End Class

End Namespace

Namespace RenleTro

    ''' <summary>A small button that puts the focus on FocusControl and opens the system's on-screen keyboard.</summary>
    Public Class OnScreenKeyboardButton
        Inherits Button

        Public Property FocusControl As Control

        Public Sub New()
            Text = "⌨"
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If FocusControl IsNot Nothing Then FocusControl.Focus()
            For Each keyboard In {"osk.exe", "onboard", "florence", "matchbox-keyboard"}
                Try
                    Process.Start(keyboard)
                    Exit For
                Catch ex As Exception
                    ' Not on this system: try the next one.
                End Try
            Next
        End Sub
    End Class

    Namespace Utility
        Public NotInheritable Class Security
            ''' <summary>The SHA-256 of the text's UTF-8 bytes, as lower-case hex.</summary>
            Public Shared Function EncryptStringSHA256(text As String) As String
                Using sha As SHA256 = SHA256.Create()
                    Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(If(text, "")))
                    Return String.Concat(hash.Select(Function(b) b.ToString("x2")))
                End Using
            End Function
        End Class
    End Namespace

End Namespace
