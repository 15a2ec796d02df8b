' Provides a flat button that recolours itself, and optionally swaps images, while the mouse
' hovers or presses. Each enter or down event saves the current colours or image in a field, and
' the matching leave or up event restores it. The pairs must therefore arrive in order for the
' original look to return.
Namespace IxnoRia
Public Class MetroButton
    Inherits Button
    ''' <summary>
    ''' Default hover background until HoverColor is set.
    ''' </summary>
    Dim hovcl As Color = Color.SkyBlue
    Dim norimg, hovimg, actimg, preimg As Image
    Dim usehovimg As Boolean
    Dim oldcl, oldpressbackcl, oldpressforecl As Color

    Public Property HoverColor() As Color

        Get
            Return hovcl

        End Get

        Set(ByVal value As Color)
            hovcl = value

        End Set

    End Property
    Public Property HoverImage() As Image

        Get
            Return hovimg

        End Get

        Set(ByVal value As Image)
            hovimg = value

        End Set

    End Property

    Public Property ActiveImage() As Image

        Get
            Return actimg

        End Get

        Set(ByVal value As Image)
            actimg = value

        End Set

    End Property


    ''' <summary>
    ''' When false, all four mouse handlers change colours only and leave Image untouched.
    ''' </summary>
    Public Property UseActiveAndHoverImages() As Boolean

        Get
            Return usehovimg

        End Get

        Set(ByVal value As Boolean)
            usehovimg = value

        End Set

    End Property
    ''' <summary>
    ''' Because this also runs on HandleCreated, the flat white border is reapplied whenever the
    ''' window handle is recreated.
    ''' </summary>
    Private Sub MetroButton_ControlAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ControlAdded, Me.HandleCreated
        Me.FlatStyle = FlatStyle.Flat
        Me.FlatAppearance.BorderColor = Color.White

    End Sub
    Private Sub MetroButton_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        oldpressbackcl = Me.BackColor
        oldpressforecl = Me.ForeColor

        ' The pressed state is always white with black text, regardless of HoverColor.
        Me.BackColor = Color.White
        Me.ForeColor = Color.Black

        If usehovimg = True Then

            preimg = Me.Image
            ' Pressing shows ActiveImage, and MouseUp restores the image saved here.
            Me.Image = ActiveImage

        End If

    End Sub

    Private Sub MetroButton_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        ' Saved here and put back by MouseLeave.
        oldcl = Me.BackColor

        Me.BackColor = HoverColor

        If usehovimg = True Then

            norimg = Me.Image
            Me.Image = HoverImage

        End If

    End Sub

    Private Sub MetroButton_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave

        Me.BackColor = oldcl

        If usehovimg = True Then

            Me.Image = norimg

        End If

    End Sub

    Private Sub MetroButton_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        Me.BackColor = oldpressbackcl
        Me.ForeColor = oldpressforecl

        If usehovimg = True Then

            Me.Image = preimg

        End If

    End Sub

End Class
End Namespace
