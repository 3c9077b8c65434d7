' Manages four product image slots and several product lookup fields on the ECommerceProduct form.
' Each slot pairs a button whose caption toggles between BROWSE and REMOVE with a picture box, a
' preview image, a path box and a removal box. In the BROWSE state the button hands off to the
' picture box's double-click handler, which opens the shared Ofiledailog through the slot's browse
' routine. In the REMOVE state it clears the images, saves the old path in the removal box and
' empties the path box. Option Compare Text makes every string comparison in this file
' case-insensitive. Buttons turn red on focus and green on leave, Enter moves focus along fixed
' chains or opens a product picker, and each non-empty handler runs under On Error Resume Next, so
' a failing statement is skipped rather than stopping the handler.
Option Compare Text

Imports System.Data.SqlClient
Imports BasFunctions
Imports PmsConversionNet4.SK_FrmSQLConfig ' must use this import.
Imports PmsConversionNet4.common

Partial Public Class ECommerceProduct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A focused button turns red, and its Leave handler puts back the green, so the red marks
    ''' where keyboard focus sits. Errors are swallowed by On Error Resume Next, so a failed colour
    ''' change leaves the button as it was.
    ''' </summary>
    Private Sub BtnAccept_Enter(sender As Object, e As EventArgs) Handles BtnAccept.Enter

        'FOR ACCEPT BUTTON
        On Error Resume Next

        BtnAccept.BackColor = Color.Red

    End Sub
    Private Sub BtnAccept_Leave(sender As Object, e As EventArgs) Handles BtnAccept.Leave
        On Error Resume Next

        ' FromOle reads an OLE colour as 0x00BBGGRR, so &HFF00 gives red 0, green 255 and blue 0,
        ' which is plain green. Every button Leave handler in this file uses this same value, so
        ' changing the resting colour means changing each of them.
        BtnAccept.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub


    Private Sub BtnDelete_Enter(sender As Object, e As EventArgs) Handles BtnDelete.Enter

        '  FOR DELETE BUTTON
        On Error Resume Next

        BtnDelete.BackColor = Color.Red

    End Sub


    Private Sub BtnDelete_Leave(sender As Object, e As EventArgs) Handles BtnDelete.Leave
        On Error Resume Next

        BtnDelete.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub BtnClose_Enter(sender As Object, e As EventArgs) Handles BtnClose.Enter

        'FOR CLOSE BUTTON
        On Error Resume Next

        BtnClose.BackColor = Color.Red

    End Sub

    Private Sub BtnClose_Leave(sender As Object, e As EventArgs) Handles BtnClose.Leave
        On Error Resume Next

        BtnClose.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub

    ''' <summary>
    ''' Losing focus puts the box back to the shared BkColor value. The three LostFocus handlers
    ''' after it do the same for their own boxes.
    ''' </summary>
    Private Sub txtsutablefor_LostFocus(sender As Object, e As EventArgs) Handles txtsutablefor.LostFocus
        On Error Resume Next

        txtsutablefor.BackColor = BkColor
    End Sub

    Private Sub txtaddonproduct_LostFocus(sender As Object, e As EventArgs) Handles txtaddonproduct.LostFocus
        On Error Resume Next

        txtaddonproduct.BackColor = BkColor
    End Sub

    Private Sub txtcolor_LostFocus(sender As Object, e As EventArgs) Handles txtcolor.LostFocus
        On Error Resume Next

        txtcolor.BackColor = BkColor
    End Sub

    Private Sub txtsimilarproduct_LostFocus(sender As Object, e As EventArgs) Handles txtsimilarproduct.LostFocus
        On Error Resume Next

        txtsimilarproduct.BackColor = BkColor
    End Sub

    ''' <summary>
    ''' The image-slot buttons follow the same red-on-enter, green-on-leave pattern as the Accept,
    ''' Delete and Close buttons.
    ''' </summary>
    Private Sub Btnbrowsermain_Enter(sender As Object, e As EventArgs) Handles Btnbrowsermain.Enter
        On Error Resume Next

        Btnbrowsermain.BackColor = Color.Red
    End Sub

    Private Sub btnbrowser1_Enter(sender As Object, e As EventArgs) Handles btnbrowser1.Enter
        On Error Resume Next

        btnbrowser1.BackColor = Color.Red
    End Sub

    Private Sub btnbrowser2_Enter(sender As Object, e As EventArgs) Handles btnbrowser2.Enter
        On Error Resume Next

        btnbrowser2.BackColor = Color.Red
    End Sub

    Private Sub btnbrowser3_Enter(sender As Object, e As EventArgs) Handles btnbrowser3.Enter
        On Error Resume Next

        btnbrowser3.BackColor = Color.Red
    End Sub

    Private Sub btnbrowser4_Enter(sender As Object, e As EventArgs) Handles btnbrowser4.Enter
        On Error Resume Next

        btnbrowser4.BackColor = Color.Red
    End Sub

    Private Sub Btnbrowsermain_Leave(sender As Object, e As EventArgs) Handles Btnbrowsermain.Leave
        On Error Resume Next

        Btnbrowsermain.BackColor = ColorTranslator.FromOle(&HFF00)
    End Sub

    Private Sub btnbrowser4_Leave(sender As Object, e As EventArgs) Handles btnbrowser4.Leave
        On Error Resume Next

        btnbrowser4.BackColor = ColorTranslator.FromOle(&HFF00)

    End Sub

    Private Sub btnbrowser3_Leave(sender As Object, e As EventArgs) Handles btnbrowser3.Leave
        On Error Resume Next

        btnbrowser3.BackColor = ColorTranslator.FromOle(&HFF00)

    End Sub

    Private Sub btnbrowser2_Leave(sender As Object, e As EventArgs) Handles btnbrowser2.Leave
        On Error Resume Next

        btnbrowser2.BackColor = ColorTranslator.FromOle(&HFF00)

    End Sub

    Private Sub btnbrowser1_Leave(sender As Object, e As EventArgs) Handles btnbrowser1.Leave
        On Error Resume Next

        btnbrowser1.BackColor = ColorTranslator.FromOle(&HFF00)

    End Sub

    ''' <summary>
    ''' KeyDown is handled so Escape is caught while the button holds focus. Any other key falls
    ''' through with no effect here.
    ''' </summary>
    Private Sub BtnClose_KeyDown(sender As Object, e As KeyEventArgs) Handles BtnClose.KeyDown

        'ESCAPE moves the focus back to the product field.

        On Error Resume Next
        If e.KeyCode = Keys.Escape Then

            prdid.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Toggles slot 3 by its caption. Under Option Compare Text a caption of "Browse" still matches
    ''' "BROWSE", while any other text matches neither branch and the click does nothing.
    ''' </summary>
    Private Sub btnbrowser3_Click(sender As Object, e As EventArgs) Handles btnbrowser3.Click
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"


        If btnbrowser3.Text = Browse_VariableMain Then

            ' Passes Picture1 as sender with an empty EventArgs to run the double-click handler
            ' directly. That handler re-reads the caption, which still says BROWSE at this point,
            ' so it goes on to rKIdProdL3Browse.
            Call Picture1_DoubleClick(Picture1, New System.EventArgs)

        ElseIf btnbrowser3.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            Picture1.BackgroundImageLayout = ImageLayout.None
            Picture1.BackgroundImage = Nothing
            Image3.Image = Nothing

            If txtPImagepath3.Text.Trim() <> "" Then

                ' The old path is copied before it is cleared; reversing these steps would put an
                ' empty string in the removal box. The Trim test means a path box holding only
                ' spaces does not overwrite an earlier value in txtPImagepath3Rmv.
                txtPImagepath3Rmv.Text = txtPImagepath3.Text

            End If

            ' Both images were set to Nothing just above, so both tests pass and the path box ends
            ' empty on this branch.
            If IsNothing(Picture1.BackgroundImage) Then

                txtPImagepath3.Text = ""
            End If

            If IsNothing(Image3.Image) Then

                txtPImagepath3.Text = ""
            End If


            ' Picture1.BackgroundImage was just cleared, so the caption goes back to BROWSE and
            ' the next click opens the dialog again.
            If IsNothing(Picture1.BackgroundImage) Then

                btnbrowser3.Text = Browse_VariableMain

            Else
                btnbrowser3.Text = Remove_VariableMain

            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens the shared Ofiledailog for slot 3 and loads the chosen file into the given picture box
    ''' and into the Image3 preview. It then records the path in txtPImagepath3 and sets btnbrowser3
    ''' to REMOVE. A cancelled dialog or a failed load leaves the path box and the caption as they
    ''' were.
    ''' </summary>
    Public Sub rKIdProdL3Browse(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        With Ofiledailog
            .InitialDirectory = WArea
            .Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"

            ' FileName is reset before ShowDialog, so if the user cancels it stays empty and the
            ' test below skips every change. The dialog's return value itself is never read.
            .FileName = ""
            .ShowDialog()

            If .FileName <> "" Then



                ' The path goes onto the picture box's Tag before any loading, so Tag already
                ' holds the new name even when a load then fails and the routine exits.
                target.Tag = .FileName

                ' Tag is an Object, so assigning it to a String converts it. This gives the text
                ' that is copied into the path box below.
                Dim ProductImageLibrary As String = target.Tag

                ' If the file cannot be read or decoded, On Error Resume Next carries on, so the
                ' error is checked and the path box is left as it was. The images are made from
                ' an in-memory copy of the file, so the file itself is not held open.
                Err.Clear()
                target.Image = ImageFromFileCopy(.FileName)

                ' Both loads run before Err is checked, so a failure in either one exits at the
                ' next line. If only the second load fails, the image set by the first load stays
                ' in the target box.
                Image3.Image = ImageFromFileCopy(.FileName)
                If Err.Number <> 0 Then Exit Sub


                ' The box is blanked and then filled, so it ends up holding only the chosen path.
                txtPImagepath3.Text = ""
                txtPImagepath3.Text = ProductImageLibrary


                Browse_VariableMain = "BROWSE"
                Remove_VariableMain = "REMOVE"

                ' The caption follows Picture1.BackgroundImage and the Image3 preview loaded
                ' above.
                If IsNothing(Picture1.BackgroundImage) AndAlso IsNothing(Image3.Image) Then

                    ' Reached only when both images are empty. After a successful load
                    ' Image3.Image is set, so the usual result is the REMOVE caption in the Else
                    ' branch.
                    btnbrowser3.Text = Browse_VariableMain
                Else
                    btnbrowser3.Text = Remove_VariableMain
                End If


            End If
        End With
    End Sub

    ''' <summary>
    ''' Does the same as the slot 3 button in the BROWSE state. In the REMOVE state it clears the
    ''' images and the path box but neither copies the old path into txtPImagepath3Rmv nor changes
    ''' the caption, so btnbrowser3 still reads REMOVE afterwards.
    ''' </summary>
    Private Sub Picture1_DoubleClick(sender As Object, e As EventArgs) Handles Picture1.DoubleClick
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty
        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"

        If btnbrowser3.Text = Browse_VariableMain Then

            rKIdProdL3Browse(Picture1)

        ElseIf btnbrowser3.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            Picture1.BackgroundImageLayout = ImageLayout.None
            Picture1.BackgroundImage = Nothing
            Image3.Image = Nothing

            If IsNothing(Picture1.BackgroundImage) Then

                txtPImagepath3.Text = ""
            End If

            If IsNothing(Image3.Image) Then

                txtPImagepath3.Text = ""
            End If


        End If


    End Sub


    ''' <summary>
    ''' Slot 1 toggle, working like slot 3 but wired to PictureBox1, Image1 and txtPImagepath1. In
    ''' the BROWSE state it routes through PictureBox1_DoubleClick to ProductImageOne.
    ''' </summary>
    Private Sub btnbrowser1_Click(sender As Object, e As EventArgs) Handles btnbrowser1.Click
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"


        If btnbrowser1.Text = Browse_VariableMain Then

            Call PictureBox1_DoubleClick(PictureBox1, New System.EventArgs)

        ElseIf btnbrowser1.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            PictureBox1.BackgroundImageLayout = ImageLayout.None
            PictureBox1.BackgroundImage = Nothing
            Image1.Image = Nothing

            ' Saving the path here, before the clear below, keeps it in txtPImagepath1Rmv after
            ' txtPImagepath1 is emptied.
            If txtPImagepath1.Text.Trim() <> "" Then

                txtPImagepath1Rmv.Text = txtPImagepath1.Text

            End If

            If IsNothing(PictureBox1.BackgroundImage) Then

                txtPImagepath1.Text = ""
            End If

            If IsNothing(Image1.Image) Then

                txtPImagepath1.Text = ""
            End If


            ' With the background image just cleared, this branch sets BROWSE.
            If IsNothing(PictureBox1.BackgroundImage) Then

                btnbrowser1.Text = Browse_VariableMain

            Else
                btnbrowser1.Text = Remove_VariableMain

            End If
        End If

    End Sub

    ''' <summary>
    ''' A second entry point for slot 1 that calls ProductImageOne directly instead of going through
    ''' PictureBox1_DoubleClick. Its REMOVE branch, like the picture double-click, leaves the
    ''' caption and the removal box as they were.
    ''' </summary>
    Private Sub btnbrowser1_DoubleClick(sender As Object, e As EventArgs) Handles btnbrowser1.DoubleClick
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty
        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"

        If btnbrowser1.Text = Browse_VariableMain Then

            ProductImageOne(PictureBox1)

        ElseIf btnbrowser1.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            PictureBox1.BackgroundImageLayout = ImageLayout.None
            PictureBox1.BackgroundImage = Nothing
            Image1.Image = Nothing

            If IsNothing(PictureBox1.BackgroundImage) Then

                txtPImagepath1.Text = ""
            End If

            If IsNothing(Image1.Image) Then

                txtPImagepath1.Text = ""
            End If


        End If


    End Sub

    ''' <summary>
    ''' Slot 1 version of the browse routine. It uses the same dialog, filter and error check as
    ''' rKIdProdL3Browse but fills Image1, txtPImagepath1 and btnbrowser1.
    ''' </summary>
    Public Sub ProductImageOne(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        With Ofiledailog
            .InitialDirectory = WArea
            .Filter =
              "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"

            .FileName = ""
            .ShowDialog()

            If .FileName <> "" Then


                target.Tag = .FileName

                Dim ProductImageLibrary As String = target.Tag

                ' Err.Clear drops any error left over from earlier statements, so the test below
                ' reacts only to these two loads.
                Err.Clear()
                target.Image = ImageFromFileCopy(.FileName)
                Image1.Image = ImageFromFileCopy(.FileName)
                If Err.Number <> 0 Then Exit Sub
                ' Reached only when neither load raised an error. The box is blanked and then set
                ' to the path read back from Tag.
                txtPImagepath1.Text = ""
                txtPImagepath1.Text = ProductImageLibrary


                Browse_VariableMain = "BROWSE"
                Remove_VariableMain = "REMOVE"

                ' The caption follows PictureBox1.BackgroundImage and the Image1 preview just loaded.
                If IsNothing(PictureBox1.BackgroundImage) AndAlso IsNothing(Image1.Image) Then

                    btnbrowser1.Text = Browse_VariableMain
                Else

                    btnbrowser1.Text = Remove_VariableMain
                End If


            End If
        End With
    End Sub


    ''' <summary>
    ''' Called both by a user double-click and by btnbrowser1_Click in the BROWSE state. When the
    ''' caption reads BROWSE it opens the dialog; when it reads REMOVE it runs the clearing branch.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty
        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"

        If btnbrowser1.Text = Browse_VariableMain Then

            ProductImageOne(PictureBox1)


        ElseIf btnbrowser1.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            PictureBox1.BackgroundImageLayout = ImageLayout.None
            PictureBox1.BackgroundImage = Nothing
            Image1.Image = Nothing

            If IsNothing(PictureBox1.BackgroundImage) Then

                txtPImagepath1.Text = ""
            End If

            If IsNothing(Image1.Image) Then

                txtPImagepath1.Text = ""
            End If


        End If


    End Sub

    ''' <summary>
    ''' Slot 2 toggle. In the BROWSE state it routes through PictureBox2_DoubleClick to
    ''' ProductImageBrowse2.
    ''' </summary>
    Private Sub btnbrowser2_Click(sender As Object, e As EventArgs) Handles btnbrowser2.Click
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"


        If btnbrowser2.Text = Browse_VariableMain Then

            Call PictureBox2_DoubleClick(PictureBox2, New System.EventArgs)

        ElseIf btnbrowser2.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            PictureBox2.BackgroundImageLayout = ImageLayout.None
            PictureBox2.BackgroundImage = Nothing
            Image2.Image = Nothing

            ' Checked before the clear below, so the removed path reaches txtPImagepath2Rmv. An
            ' empty or blank path leaves the removal box as it was.
            If txtPImagepath2.Text.Trim() <> "" Then

                txtPImagepath2Rmv.Text = txtPImagepath2.Text

            End If

            If IsNothing(PictureBox2.BackgroundImage) Then

                txtPImagepath2.Text = ""
            End If

            If IsNothing(Image2.Image) Then

                txtPImagepath2.Text = ""
            End If


            If IsNothing(PictureBox2.BackgroundImage) Then

                btnbrowser2.Text = Browse_VariableMain

            Else
                btnbrowser2.Text = Remove_VariableMain

            End If
        End If

    End Sub

    ''' <summary>
    ''' Slot 2 browse routine. The dialog reset, the Err check and the caption test match the slot 1
    ''' and slot 3 versions.
    ''' </summary>
    Public Sub ProductImageBrowse2(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        With Ofiledailog

            .InitialDirectory = WArea
            .Filter =
              "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"
            .FileName = ""
            .ShowDialog()

            If .FileName <> "" Then

                target.Tag = .FileName

                Dim ProductImageLibrary As String = target.Tag

                Err.Clear()
                target.Image = ImageFromFileCopy(.FileName)
                Image2.Image = ImageFromFileCopy(.FileName)
                ' A load failure exits here with txtPImagepath2 and btnbrowser2 unchanged, even
                ' though target.Tag already holds the new name.
                If Err.Number <> 0 Then Exit Sub
                txtPImagepath2.Text = ""
                txtPImagepath2.Text = ProductImageLibrary

                Browse_VariableMain = "BROWSE"
                Remove_VariableMain = "REMOVE"

                ' Image2 was just loaded, so this test is false and btnbrowser2 becomes REMOVE.
                If IsNothing(PictureBox2.BackgroundImage) AndAlso IsNothing(Image2.Image) Then


                    btnbrowser2.Text = Browse_VariableMain
                Else

                    btnbrowser2.Text = Remove_VariableMain
                End If


            End If
        End With
    End Sub

    ''' <summary>
    ''' The REMOVE branch here clears the images and the path box but leaves btnbrowser2's caption
    ''' and txtPImagepath2Rmv untouched.
    ''' </summary>
    Private Sub PictureBox2_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox2.DoubleClick
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty
        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"

        If btnbrowser2.Text = Browse_VariableMain Then

            ProductImageBrowse2(PictureBox2)

        ElseIf btnbrowser2.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            PictureBox2.BackgroundImageLayout = ImageLayout.None
            PictureBox2.BackgroundImage = Nothing
            Image2.Image = Nothing

            If IsNothing(PictureBox2.BackgroundImage) Then

                txtPImagepath2.Text = ""
            End If

            If IsNothing(Image2.Image) Then

                txtPImagepath2.Text = ""
            End If


        End If


    End Sub

    ''' <summary>
    ''' Slot 4 toggle. In the BROWSE state it routes through Picture4_DoubleClick to
    ''' ProductImageBrowse4.
    ''' </summary>
    Private Sub btnbrowser4_Click(sender As Object, e As EventArgs) Handles btnbrowser4.Click
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"


        If btnbrowser4.Text = Browse_VariableMain Then

            Call Picture4_DoubleClick(Picture4, New System.EventArgs)

        ElseIf btnbrowser4.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            Picture4.BackgroundImageLayout = ImageLayout.None
            Picture4.BackgroundImage = Nothing
            Image4.Image = Nothing

            ' Runs before txtPImagepath4 is cleared, so the old path can be kept in
            ' txtPImagepath4Rmv.
            If txtPImagepath4.Text.Trim() <> "" Then

                txtPImagepath4Rmv.Text = txtPImagepath4.Text

            End If

            If IsNothing(Picture4.BackgroundImage) Then

                txtPImagepath4.Text = ""
            End If

            If IsNothing(Image4.Image) Then

                txtPImagepath4.Text = ""
            End If

            If IsNothing(Picture4.BackgroundImage) Then

                btnbrowser4.Text = Browse_VariableMain

            Else
                btnbrowser4.Text = Remove_VariableMain

            End If
        End If

    End Sub
    ''' <summary>
    ''' Slot 4 browse routine, with the same flow as the other three but bound to Image4,
    ''' txtPImagepath4 and btnbrowser4.
    ''' </summary>
    Public Sub ProductImageBrowse4(ByRef target As PictureBox, Optional ByRef target1 As PictureBox = Nothing)
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty

        On Error Resume Next

        With Ofiledailog

            .InitialDirectory = WArea
            .Filter =
              "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg)|*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tiff;*.tif;*.webp;*.jfif;*.svg"

            ' Reset so that a cancelled dialog returns an empty name and nothing below runs.
            .FileName = ""
            .ShowDialog()

            If .FileName <> "" Then

                target.Tag = .FileName

                Dim ProductImageLibrary As String = target.Tag

                Err.Clear()
                target.Image = ImageFromFileCopy(.FileName)
                Image4.Image = ImageFromFileCopy(.FileName)
                If Err.Number <> 0 Then Exit Sub

                txtPImagepath4.Text = ""
                txtPImagepath4.Text = ProductImageLibrary


                Browse_VariableMain = "BROWSE"
                Remove_VariableMain = "REMOVE"

                ' For example, after a load Picture4.BackgroundImage may still be Nothing while
                ' Image4.Image is not, so AndAlso gives False and the caption becomes REMOVE.
                If IsNothing(Picture4.BackgroundImage) AndAlso IsNothing(Image4.Image) Then

                    btnbrowser4.Text = Browse_VariableMain
                Else

                    btnbrowser4.Text = Remove_VariableMain
                End If


            End If


        End With
    End Sub

    ''' <summary>
    ''' Shares its caption test with btnbrowser4_Click. In the BROWSE state it opens the dialog
    ''' through ProductImageBrowse4. In the REMOVE state it clears Picture4, Image4 and
    ''' txtPImagepath4 but keeps the caption.
    ''' </summary>
    Private Sub Picture4_DoubleClick(sender As Object, e As EventArgs) Handles Picture4.DoubleClick
        Dim Browse_VariableMain As String = String.Empty
        Dim Remove_VariableMain As String = String.Empty
        On Error Resume Next

        Browse_VariableMain = "BROWSE"
        Remove_VariableMain = "REMOVE"

        If btnbrowser4.Text = Browse_VariableMain Then

            ProductImageBrowse4(Picture4)

        ElseIf btnbrowser4.Text = Remove_VariableMain Then

            'it's only for remove the picture alone (only for removing)
            Picture4.BackgroundImageLayout = ImageLayout.None
            Picture4.BackgroundImage = Nothing
            Image4.Image = Nothing

            If IsNothing(Picture4.BackgroundImage) Then

                txtPImagepath4.Text = ""
            End If

            If IsNothing(Image4.Image) Then

                txtPImagepath4.Text = ""
            End If


        End If


    End Sub

    Private Sub txtsubgroupname_TextChanged(sender As Object, e As EventArgs) Handles txtsubgroupname.TextChanged

    End Sub

    ''' <summary>
    ''' Asc gives 13 for the carriage return that Enter sends, so Enter moves on to txtsutablefor.
    ''' Other keys fall through to normal typing.
    ''' </summary>
    Private Sub txtsubgroupname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsubgroupname.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            txtsutablefor.Focus()
        End If
    End Sub

    Private Sub txtsutablefor_TextChanged(sender As Object, e As EventArgs) Handles txtsutablefor.TextChanged

    End Sub
    Private Sub txtdescription_TextChanged(sender As Object, e As EventArgs) Handles txtdescription.TextChanged

    End Sub
    ''' <summary>
    ''' Enter jumps to txtDisplayUnit2, and every other key types as usual.
    ''' </summary>
    Private Sub txtAvailablitydeliverystatus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAvailablitydeliverystatus.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            txtDisplayUnit2.Focus()

        End If

    End Sub
    Private Sub txtaddonproduct_TextChanged(sender As Object, e As EventArgs) Handles txtaddonproduct.TextChanged

    End Sub

    ''' <summary>
    ''' Enter opens a product picker. A new SK_FrmMulticolSelectionJK is stored in the shared
    ''' common.SK_FrmMulticolSelection before the window call, so each lookup gets a fresh instance.
    ''' </summary>
    Private Sub txtaddonproduct_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtaddonproduct.KeyPress

        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then

            On Error Resume Next
            common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK


            Dim Title As String
            Dim ColumnWidth As String
            Dim Whichcolumnstobeunique As String

            Dim Sql As String = String.Empty
            Title = "Select Product, Product Name"


            'this is the column length...
            ColumnWidth = "1800,4000"

            ' Like ColumnWidth, this has one comma-separated entry for each of the two query
            ' columns.
            Whichcolumnstobeunique = "1,1"

            ' The query returns Pno1 then Pname, sorted by name. The same text is passed twice to
            ' the selection window below.
            Sql = "SELECT Product.Pno1,Product.Pname FROM product ORDER BY product.Pname"

            Sk_MultiColSelectionWindow(txtaddonproduct, Sql, common.G_Con, btnAddOnOk, Title, ColumnWidth, Whichcolumnstobeunique, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, Sql, 0, Nothing, "", "", 0, "", 0)

            ' Runs after the selection window call returns. It passes the name box and
            ' TxtAddOnProductId together with the pno1 and pname columns of the product table.
            SK_ModGlobal.SK_Strvalidate(txtaddonproduct, TxtAddOnProductId, "pno1", "pname", "product", common.G_Con, "")

        End If

    End Sub

    ''' <summary>
    ''' Same picker as the add-on field, bound to txtsimilarproduct, btnSimilarOk and
    ''' txtsimilarproductID. txtsimilarproduct_DoubleClick below runs the same steps without the
    ''' Enter test.
    ''' </summary>
    Private Sub txtsimilarproduct_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsimilarproduct.KeyPress

        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then

            On Error Resume Next
            common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK


            Dim Title As String
            Dim ColumnWidth As String
            Dim Whichcolumnstobeunique As String
            Dim Sql As String = String.Empty

            Title = "Select Product, Product Name"

            'this is the column length...
            ColumnWidth = "1800,4000"

            Whichcolumnstobeunique = "1,1"

            Sql = "SELECT Product.Pno1,Product.Pname FROM product ORDER BY product.Pname"

            Sk_ModSelection.Sk_MultiColSelectionWindow(txtsimilarproduct, Sql, common.G_Con, btnSimilarOk, Title, ColumnWidth, Whichcolumnstobeunique, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, Sql, 0, Nothing, "", "", 0, "", 0)

            SK_ModGlobal.SK_Strvalidate(txtsimilarproduct, txtsimilarproductID, "pno1", "pname", "product", common.G_Con, "")

        End If

    End Sub
    Private Sub txtrelatedproduct_TextChanged(sender As Object, e As EventArgs) Handles txtrelatedproduct.TextChanged

    End Sub
    ''' <summary>
    ''' Same picker again for the related-product field, using btnRelatedOk and txtrelatedproductID.
    ''' </summary>
    Private Sub txtrelatedproduct_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrelatedproduct.KeyPress

        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then

            On Error Resume Next
            common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK


            Dim Title As String
            Dim ColumnWidth As String
            Dim Whichcolumnstobeunique As String
            Dim Sql As String = String.Empty

            Title = "Select Product, Product Name"

            'this is the column length...
            ColumnWidth = "1800,4000"

            Whichcolumnstobeunique = "1,1"

            Sql = "SELECT Product.Pno1,Product.Pname FROM product ORDER BY product.Pname"

            Sk_ModSelection.Sk_MultiColSelectionWindow(txtrelatedproduct, Sql, common.G_Con, btnRelatedOk, Title, ColumnWidth, Whichcolumnstobeunique, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, Sql, 0, Nothing, "", "", 0, "", 0)

            SK_ModGlobal.SK_Strvalidate(txtrelatedproduct, txtrelatedproductID, "pno1", "pname", "product", common.G_Con, "")

        End If

    End Sub
    Private Sub txtworktag_TextChanged(sender As Object, e As EventArgs) Handles txtworktag.TextChanged

    End Sub
    ''' <summary>
    ''' Enter moves focus to BtnAccept. Enter there moves on to BtnDelete and then to txtcolor,
    ''' which gives a keyboard path through the end of the form.
    ''' </summary>
    Private Sub txtworktag_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtworktag.KeyPress

        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            BtnAccept.Focus()
        End If
    End Sub

    Private Sub BtnAccept_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BtnAccept.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            BtnDelete.Focus()
        End If
    End Sub

    Private Sub BtnDelete_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BtnDelete.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            txtcolor.Focus()
        End If
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles txtsimilarproductID.TextChanged

    End Sub

    ''' <summary>
    ''' Mouse route to the similar-product picker. With no key test, the lookup opens on every
    ''' double-click and then validates into txtsimilarproductID.
    ''' </summary>
    Private Sub txtsimilarproduct_DoubleClick(sender As Object, e As EventArgs) Handles txtsimilarproduct.DoubleClick

        On Error Resume Next
        common.SK_FrmMulticolSelection = New SK_FrmMulticolSelectionJK


        Dim Title As String
        Dim ColumnWidth As String
        Dim Whichcolumnstobeunique As String
        Dim Sql As String = String.Empty

        Title = "Select Product, Product Name"

        'this is the column length...
        ColumnWidth = "1800,4000"

        Whichcolumnstobeunique = "1,1"

        Sql = "SELECT Product.Pno1,Product.Pname FROM product ORDER BY product.Pname"

        Sk_ModSelection.Sk_MultiColSelectionWindow(txtsimilarproduct, Sql, common.G_Con, btnSimilarOk, Title, ColumnWidth, Whichcolumnstobeunique, 1, 0, Nothing, "LIST OF PRODUCT", 0, 1, Sql, 0, Nothing, "", "", 0, "", 0)

        SK_ModGlobal.SK_Strvalidate(txtsimilarproduct, txtsimilarproductID, "pno1", "pname", "product", common.G_Con, "")

    End Sub


End Class
