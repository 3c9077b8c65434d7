' Rescales Windows Forms layouts to fit the primary screen by multiplying control positions,
' sizes, fonts and grid column and row sizes by the ratio of the screen size to a fixed design
' size. asResizeForm and ResizeSelectionFormjk compute one horizontal and one vertical ratio. They
' pass these, with a boxed zero, to one of two walkers: Resize_For_ResolutionFull scales each
' control it reaches directly, while Resize_For_Resolution lets the form autoscale from a larger
' font and then applies the measured change to grids and fonts. Both walkers cover direct children
' and up to two nested GroupBox or Panel levels, hand tab controls to a recursive call or to
' TabResize_For_Resolutionjk, and resume at the next statement after any error. The shared flags
' PMSFullScreen and Reposition gate the entry points and the outer resize, and every pass
' multiplies current values, so running it twice on one form scales the form twice.
Option Compare Text
Option Explicit On
Imports AxMSHierarchicalFlexGridLib
Imports Microsoft.VisualBasic.Compatibility
Module ModResizer
    ''' <summary>
    ''' Master switch read by both entry points; while it is False they return without touching the
    ''' form. This module only reads it, so the caller's code has to set it to True before any
    ''' resize happens.
    ''' </summary>
    Public PMSFullScreen As Boolean = False
    ''' <summary>
    ''' Set to True by both entry points just before they call a walker. Resize_For_ResolutionFull
    ''' then scales the outer control's Size, and Resize_For_Resolution rescales the form font and
    ''' runs autoscaling. Nothing in this module sets it back to False, so once an entry point has
    ''' run, later direct calls to a walker also resize the outer control.
    ''' </summary>
    Public Reposition As Boolean = False

    ''' <summary>
    ''' Scales a form from a 970 by 740 pixel design to the primary screen. It acts only when
    ''' full-screen mode is on and the screen passes the size test below. onlyGrid is passed through
    ''' unchanged, and the form is changed in place through Resize_For_ResolutionFull.
    ''' </summary>
    Public Sub asResizeForm(ByRef asFrm As System.Windows.Forms.Form, Optional ByVal onlyGrid As Boolean = False, _
                            Optional ByVal lessW As Integer = Nothing, Optional ByVal lessH As Integer = Nothing)
        ' Any error is skipped and the next statement runs, so this sub never raises an error to
        ' its caller.
        On Error Resume Next
        ' Boxed zero passed as the walker's Wctl argument. The walker only visits child controls
        ' when that argument equals 0, so passing this value is what starts the full control walk.
        Dim nothing_value As Object = 0
        Dim j As Integer
        Dim iResForm_Height As Double
        Dim iResForm_Weight As Double
        Dim varSFact As Double
        Dim varSFact_2 As Double
        Dim ScrWidth As Double
        Dim TLessWidth, TLessHeight, TResForm_Weight As Double
        Dim ScrHeight As Double
        Dim varResForm As Boolean
        Dim mvarNewScreenWidth, mvarNewScreenHeight As Double
        Dim TWPixel, THPixel As Double
        If PMSFullScreen Then
            ' And binds tighter than Or, so this reads (width <> 1024 And height <> 768) Or width
            ' > 1024. A 1024x768 screen is skipped, and so are 1024x600 and 800x768. 800x600,
            ' 1280x1024 and 1366x768 all pass; 1366x768 passes only through the width > 1024
            ' clause.
            If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width <> 1024 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height <> 768 Or System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width > 1024 Then
                iResForm_Weight = 1024
                iResForm_Height = 740
                If TResForm_Weight = -1 Then
                    iResForm_Weight = iResForm_Weight - TLessWidth
                    iResForm_Height = iResForm_Height - TLessHeight
                    iResForm_Weight = iResForm_Weight + lessW
                    iResForm_Height = iResForm_Height + lessH
                Else
                    ' Design size that the scale factors are measured against: each factor is the
                    ' screen size divided by this. On a 1280x1024 screen SFX = 1280/970 ≈ 1.3196
                    ' and SFY = 1024/740 ≈ 1.3838. On 800x600 both fall below 1 (about 0.825 and
                    ' 0.811), so the form shrinks.
                    iResForm_Weight = 970
                    iResForm_Height = 740
                End If
                ' Raised before the walker runs, so that the walker also scales the form's own
                ' Size at the end of its pass.
                Reposition = True
                varResForm = False
                TWPixel = VB6.TwipsPerPixelX
                THPixel = VB6.TwipsPerPixelY
                ScrHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
                ScrWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
                mvarNewScreenWidth = ScrWidth
                mvarNewScreenHeight = ScrHeight
                ' The horizontal factor drives Left, Width and grid column widths; the vertical
                ' factor on the next line drives Top, Height and row heights. The two differ
                ' whenever the screen's aspect ratio differs from the 970:740 design.
                varSFact = ScrWidth / iResForm_Weight
                varSFact_2 = ScrHeight / iResForm_Height
                j = 1
                ' In grid-only mode the walker changes only the column widths of AxMSHFlexGrid and
                ' DataGridView controls, and leaves positions, sizes and fonts alone. The form's
                ' own Size is still scaled, because Reposition is now True.
                If onlyGrid = False Then
                    Resize_For_ResolutionFull(varSFact, varSFact_2, asFrm, nothing_value)
                Else
                    Resize_For_ResolutionFull(varSFact, varSFact_2, asFrm, nothing_value, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Multiplies the bounds and font size of each control it reaches by SFX horizontally and SFY
    ''' vertically, recursing into tab controls. At the end it scales myform's own Size when
    ''' Reposition is True. Wctl is only compared with 0: any other value skips the child walk and
    ''' leaves just the outer resize. myform is a form from the entry points, or a TabControl in the
    ''' recursive calls.
    ''' </summary>
    Public Sub Resize_For_ResolutionFull(ByVal SFX As Double, ByVal SFY As Double, ByRef myform As System.Windows.Forms.Control, ByRef Wctl As Object, Optional ByVal onlyGrid As Boolean = False)
        ' Errors jump to l0, which resumes at the statement after the one that failed. A control
        ' that rejects a new bound or font therefore keeps that one value, and the walk carries
        ' on.
        On Error GoTo l0
        ' Loop indexes: liGI for myform's children, liGJ for the second level, liRJ for the third
        ' level, liRI for grid columns and rows.
        Dim liGI, liGJ As Integer
        Dim liRI, liRJ As Integer
        Dim varScaleW As Single
        Dim ResForm_Weight, ResForm_Height, ScrWidth, ScrHeight As Double
        ' The font scale is the mean of the two axis factors, so text grows evenly even when the
        ' axes differ. With SFX 1.3196 and SFY 1.3838 it is about 1.3517, which turns a 9-point
        ' font into roughly 12.2 points.
        varScaleW = (SFX + SFY) / 2.0
        With myform
            ' Wctl is an Object, and comparing it with 0 is what starts the child walk; every
            ' caller in this module passes a boxed 0.
            If Wctl = 0 Then
                ' First level of the walk, over myform's direct children. GroupBox and Panel
                ' children are opened as containers, UserControls fall into an empty branch and
                ' keep their bounds and font, and every other control is scaled in place.
                For liGI = 0 To .Controls.Count - 1
                    ' GroupBox and Panel are both treated as containers: their children are scaled
                    ' first, then their own bounds and font after the inner loop. TabPage derives
                    ' from Panel, so inside the recursive call for a TabControl each page is
                    ' handled here.
                    If TypeOf .Controls(liGI) Is GroupBox Or TypeOf .Controls(liGI) Is Panel Then
                        With .Controls(liGI)
                            ' Second level: the children of a first-level container. UserControls
                            ' here are also left untouched.
                            For liGJ = 0 To .Controls.Count - 1
                                ' A container nested in a container opens a third level. Anything
                                ' inside that level is scaled as a plain control, so a container
                                ' at that depth is resized but its own children keep their old
                                ' size.
                                If TypeOf .Controls(liGJ) Is GroupBox Or TypeOf .Controls(liGJ) Is Panel Then
                                    With .Controls(liGJ)
                                        ' Third level: the children of the nested container,
                                        ' handled by control type.
                                        For liRJ = 0 To .Controls.Count - 1
                                            ' With onlyGrid False each control type below is
                                            ' scaled; otherwise the Else branch changes only grid
                                            ' column widths.
                                            If onlyGrid = False Then
                                                ' A ComboBox gets a new position, width and font but
                                                ' not a new height, so its height stays whatever the
                                                ' control and its font give it.
                                                If TypeOf .Controls(liRJ) Is ComboBox Then
                                                    .Controls.Item(liRJ).Left = .Controls.Item(liRJ).Left * SFX
                                                    .Controls.Item(liRJ).Top = .Controls.Item(liRJ).Top * SFY
                                                    .Controls.Item(liRJ).Width = .Controls.Item(liRJ).Width * SFX
                                                    ' VB6.FontChangeSize from the compatibility library
                                                    ' returns a font of the new size, which replaces the
                                                    ' control's Font property.
                                                    .Controls.Item(liRJ).Font = VB6.FontChangeSize(.Controls.Item(liRJ).Font, .Controls.Item(liRJ).Font.Size * varScaleW)
                                                ElseIf TypeOf .Controls(liRJ) Is TextBox Then
                                                    ' A TextBox is scaled on both axes with a single
                                                    ' SetBounds call. Each product is a Double converted
                                                    ' to Integer with rounding, so small errors build up
                                                    ' when a form is scaled more than once.
                                                    .Controls.Item(liRJ).SetBounds(.Controls.Item(liRJ).Left * SFX, .Controls.Item(liRJ).Top * SFY, _
                                                   .Controls.Item(liRJ).Width * SFX, .Controls.Item(liRJ).Height * SFY)
                                                    .Controls.Item(liRJ).Font = VB6.FontChangeSize(.Controls.Item(liRJ).Font, .Controls.Item(liRJ).Font.Size * varScaleW)
                                                ElseIf TypeOf .Controls(liRJ) Is AxMSHFlexGrid Then
                                                    ' MSHFlexGrid column widths and row heights are set
                                                    ' one at a time through the ActiveX wrapper's get_
                                                    ' and set_ accessors. Widths use SFX and heights use
                                                    ' SFY, for indexes 0 to Cols - 1 and 0 to Rows - 1.
                                                    With CType(.Controls(liRJ), AxMSHFlexGrid)
                                                        For liRI = 0 To .Cols - 1
                                                            .set_ColWidth(liRI, .get_ColWidth(liRI) * SFX)
                                                        Next liRI
                                                        For liRI = 0 To .Rows - 1
                                                            .set_RowHeight(liRI, .get_RowHeight(liRI) * SFY)
                                                        Next liRI
                                                    End With
                                                    ' After its inner sizes, the grid control itself is
                                                    ' moved and resized, and its font is scaled.
                                                    .Controls.Item(liRJ).SetBounds(.Controls.Item(liRJ).Left * SFX, .Controls.Item(liRJ).Top * SFY, _
                                                                               .Controls.Item(liRJ).Width * SFX, .Controls.Item(liRJ).Height * SFY)
                                                    .Controls.Item(liRJ).Font = VB6.FontChangeSize(.Controls.Item(liRJ).Font, .Controls.Item(liRJ).Font.Size * varScaleW)
                                                ElseIf TypeOf .Controls(liRJ) Is DataGridView Then
                                                    ' DataGridView columns are widened by SFX, and the
                                                    ' header height and row template height grow by SFY.
                                                    ' The row template only shapes rows created
                                                    ' afterwards, so rows already in the grid keep their
                                                    ' height.
                                                    With CType(.Controls(liRJ), DataGridView)
                                                        For liRI = 0 To .ColumnCount - 1
                                                            .Columns(liRI).Width = .Columns(liRI).Width * SFX
                                                        Next liRI
                                                        .ColumnHeadersHeight = .ColumnHeadersHeight * SFY
                                                        .RowTemplate.Height = .RowTemplate.Height * SFY
                                                    End With

                                                    .Controls.Item(liRJ).SetBounds(.Controls.Item(liRJ).Left * SFX, .Controls.Item(liRJ).Top * SFY, _
                                                                               .Controls.Item(liRJ).Width * SFX, .Controls.Item(liRJ).Height * SFY)
                                                    .Controls.Item(liRJ).Font = VB6.FontChangeSize(.Controls.Item(liRJ).Font, .Controls.Item(liRJ).Font.Size * varScaleW)
                                                ElseIf TypeOf .Controls(liRJ) Is TabControl Then
                                                    ' A TabControl goes to a fresh call of this same sub
                                                    ' with Wctl 0, so its pages and their contents are
                                                    ' walked like a form. The call omits onlyGrid, so
                                                    ' the tab's contents are fully scaled even in
                                                    ' grid-only mode. With Reposition True, the tab
                                                    ' control's own Size is scaled at the end of that
                                                    ' call; its position at this level does not change.
                                                    Call Resize_For_ResolutionFull(SFX, SFY, .Controls(liRJ), 0)
                                                Else

                                                    ' Any other control at this depth, including nested
                                                    ' containers and UserControls, has its bounds and
                                                    ' font scaled on both axes.
                                                    .Controls.Item(liRJ).SetBounds(.Controls.Item(liRJ).Left * SFX, .Controls.Item(liRJ).Top * SFY, _
                                                                                    .Controls.Item(liRJ).Width * SFX, .Controls.Item(liRJ).Height * SFY)
                                                    .Controls.Item(liRJ).Font = VB6.FontChangeSize(.Controls.Item(liRJ).Font, .Controls.Item(liRJ).Font.Size * varScaleW)
                                                End If
                                            Else
                                                ' Grid-only path: only column widths change, by SFX,
                                                ' and row heights, bounds and fonts stay as they
                                                ' are. DataGridView gets the same column-only
                                                ' treatment below.
                                                If TypeOf .Controls(liRJ) Is AxMSHFlexGrid Then
                                                    With CType(.Controls(liRJ), AxMSHFlexGrid)
                                                        For liRI = 0 To .Cols - 1
                                                            .set_ColWidth(liRI, .get_ColWidth(liRI) * SFX)
                                                        Next liRI
                                                    End With
                                                ElseIf TypeOf .Controls(liRJ) Is DataGridView Then
                                                    With CType(.Controls(liRJ), DataGridView)
                                                        For liRI = 0 To .ColumnCount - 1
                                                            .Columns(liRI).Width = .Columns(liRI).Width * SFX
                                                        Next liRI
                                                    End With
                                                End If
                                            End If
                                        Next
                                        ' The nested container itself is scaled after all of its
                                        ' children, by the same rule as any other control.
                                        If onlyGrid = False Then
                                            .SetBounds(.Left * SFX, .Top * SFY, .Width * SFX, .Height * SFY)
                                            .Font = VB6.FontChangeSize(.Font, .Font.Size * varScaleW)
                                        End If
                                    End With
                                ElseIf TypeOf .Controls(liGJ) Is UserControl Then
                                Else
                                    ' Second-level controls that are neither containers nor
                                    ' UserControls follow the same per-type rules as the third
                                    ' level.
                                    If onlyGrid = False Then
                                        If TypeOf .Controls(liGJ) Is ComboBox Then
                                            .Controls.Item(liGJ).Left = .Controls.Item(liGJ).Left * SFX
                                            .Controls.Item(liGJ).Top = .Controls.Item(liGJ).Top * SFY
                                            .Controls.Item(liGJ).Width = .Controls.Item(liGJ).Width * SFX
                                            .Controls.Item(liGJ).Font = VB6.FontChangeSize(.Controls.Item(liGJ).Font, .Controls.Item(liGJ).Font.Size * varScaleW)
                                        ElseIf TypeOf .Controls(liGJ) Is TextBox Then
                                            .Controls.Item(liGJ).SetBounds(.Controls.Item(liGJ).Left * SFX, .Controls.Item(liGJ).Top * SFY, _
                                           .Controls.Item(liGJ).Width * SFX, .Controls.Item(liGJ).Height * SFY)
                                            .Controls.Item(liGJ).Font = VB6.FontChangeSize(.Controls.Item(liGJ).Font, .Controls.Item(liGJ).Font.Size * varScaleW)
                                        ElseIf TypeOf .Controls(liGJ) Is AxMSHFlexGrid Then
                                            With CType(.Controls(liGJ), AxMSHFlexGrid)
                                                For liRI = 0 To .Cols - 1
                                                    .set_ColWidth(liRI, .get_ColWidth(liRI) * SFX)
                                                Next liRI
                                                For liRI = 0 To .Rows - 1
                                                    .set_RowHeight(liRI, .get_RowHeight(liRI) * SFY)
                                                Next liRI
                                            End With
                                            .Controls.Item(liGJ).SetBounds(.Controls.Item(liGJ).Left * SFX, .Controls.Item(liGJ).Top * SFY, _
                                                                       .Controls.Item(liGJ).Width * SFX, .Controls.Item(liGJ).Height * SFY)
                                            .Controls.Item(liGJ).Font = VB6.FontChangeSize(.Controls.Item(liGJ).Font, .Controls.Item(liGJ).Font.Size * varScaleW)
                                        ElseIf TypeOf .Controls(liGJ) Is DataGridView Then
                                            With CType(.Controls(liGJ), DataGridView)
                                                For liRI = 0 To .ColumnCount - 1
                                                    .Columns(liRI).Width = .Columns(liRI).Width * SFX
                                                Next liRI
                                                .ColumnHeadersHeight = .ColumnHeadersHeight * SFY
                                                .RowTemplate.Height = .RowTemplate.Height * SFY
                                            End With

                                            .Controls.Item(liGJ).SetBounds(.Controls.Item(liGJ).Left * SFX, .Controls.Item(liGJ).Top * SFY, _
                                                                       .Controls.Item(liGJ).Width * SFX, .Controls.Item(liGJ).Height * SFY)
                                            .Controls.Item(liGJ).Font = VB6.FontChangeSize(.Controls.Item(liGJ).Font, .Controls.Item(liGJ).Font.Size * varScaleW)
                                        ElseIf TypeOf .Controls(liGJ) Is TabControl Then
                                            ' Same recursive tab handling as at the third level:
                                            ' the tab control's size may be scaled inside the
                                            ' call, but its position here is not.
                                            Call Resize_For_ResolutionFull(SFX, SFY, .Controls(liGJ), 0)
                                        Else
                                            .Controls.Item(liGJ).SetBounds(.Controls.Item(liGJ).Left * SFX, .Controls.Item(liGJ).Top * SFY, _
                                                                            .Controls.Item(liGJ).Width * SFX, .Controls.Item(liGJ).Height * SFY)
                                            .Controls.Item(liGJ).Font = VB6.FontChangeSize(.Controls.Item(liGJ).Font, .Controls.Item(liGJ).Font.Size * varScaleW)
                                        End If
                                    Else
                                        ' Grid-only path for grids sitting directly in a
                                        ' first-level container.
                                        If TypeOf .Controls(liGJ) Is AxMSHFlexGrid Then
                                            With CType(.Controls(liGJ), AxMSHFlexGrid)
                                                For liRI = 0 To .Cols - 1
                                                    .set_ColWidth(liRI, .get_ColWidth(liRI) * SFX)
                                                Next liRI
                                            End With
                                        ElseIf TypeOf .Controls(liGJ) Is DataGridView Then
                                            With CType(.Controls(liGJ), DataGridView)
                                                For liRI = 0 To .ColumnCount - 1
                                                    .Columns(liRI).Width = .Columns(liRI).Width * SFX
                                                Next liRI
                                            End With
                                        End If
                                    End If
                                End If
                            Next
                            ' The first-level container is scaled last, after all of its
                            ' descendants.
                            If onlyGrid = False Then
                                .SetBounds(.Left * SFX, .Top * SFY, .Width * SFX, .Height * SFY)
                                .Font = VB6.FontChangeSize(.Font, .Font.Size * varScaleW)
                            End If
                        End With
                    ElseIf TypeOf .Controls(liGI) Is UserControl Then
                    Else
                        ' First-level plain controls follow the same per-type rules, except that a
                        ' TabControl also gets its position scaled here.
                        If onlyGrid = False Then
                            If TypeOf .Controls(liGI) Is ComboBox Then
                                .Controls.Item(liGI).Left = .Controls.Item(liGI).Left * SFX
                                .Controls.Item(liGI).Top = .Controls.Item(liGI).Top * SFY
                                .Controls.Item(liGI).Width = .Controls.Item(liGI).Width * SFX
                                .Controls.Item(liGI).Font = VB6.FontChangeSize(.Controls.Item(liGI).Font, .Controls.Item(liGI).Font.Size * varScaleW)
                            ElseIf TypeOf .Controls(liGI) Is TextBox Then
                                .Controls.Item(liGI).SetBounds(.Controls.Item(liGI).Left * SFX, .Controls.Item(liGI).Top * SFY, _
                                   .Controls.Item(liGI).Width * SFX, .Controls.Item(liGI).Height * SFY)
                                .Controls.Item(liGI).Font = VB6.FontChangeSize(.Controls.Item(liGI).Font, .Controls.Item(liGI).Font.Size * varScaleW)
                            ElseIf TypeOf .Controls(liGI) Is AxMSHFlexGrid Then
                                With CType(.Controls(liGI), AxMSHFlexGrid)
                                    For liRI = 0 To .Cols - 1
                                        .set_ColWidth(liRI, .get_ColWidth(liRI) * SFX)
                                    Next liRI
                                    For liRI = 0 To .Rows - 1
                                        .set_RowHeight(liRI, .get_RowHeight(liRI) * SFY)
                                    Next liRI
                                End With
                                .Controls.Item(liGI).SetBounds(.Controls.Item(liGI).Left * SFX, .Controls.Item(liGI).Top * SFY, _
                                                           .Controls.Item(liGI).Width * SFX, .Controls.Item(liGI).Height * SFY)
                                .Controls.Item(liGI).Font = VB6.FontChangeSize(.Controls.Item(liGI).Font, .Controls.Item(liGI).Font.Size * varScaleW)
                            ElseIf TypeOf .Controls(liGI) Is DataGridView Then
                                With CType(.Controls(liGI), DataGridView)
                                    For liRI = 0 To .ColumnCount - 1
                                        .Columns(liRI).Width = .Columns(liRI).Width * SFX
                                    Next liRI
                                    .ColumnHeadersHeight = .ColumnHeadersHeight * SFY
                                    .RowTemplate.Height = .RowTemplate.Height * SFY
                                End With

                                .Controls.Item(liGI).SetBounds(.Controls.Item(liGI).Left * SFX, .Controls.Item(liGI).Top * SFY, _
                                                           .Controls.Item(liGI).Width * SFX, .Controls.Item(liGI).Height * SFY)
                                .Controls.Item(liGI).Font = VB6.FontChangeSize(.Controls.Item(liGI).Font, .Controls.Item(liGI).Font.Size * varScaleW)
                            ElseIf TypeOf .Controls(liGI) Is TabControl Then
                                ' At the first level a TabControl is recursed into and then has
                                ' its Left, Top and font scaled here. Its width and height are not
                                ' set here; they change only through the recursive call's
                                ' Reposition step.
                                Call Resize_For_ResolutionFull(SFX, SFY, .Controls(liGI), 0)
                                .Controls.Item(liGI).Left = .Controls.Item(liGI).Left * SFX
                                .Controls.Item(liGI).Top = .Controls.Item(liGI).Top * SFY
                                .Controls.Item(liGI).Font = VB6.FontChangeSize(.Controls.Item(liGI).Font, .Controls.Item(liGI).Font.Size * varScaleW)
                            Else
                                .Controls.Item(liGI).SetBounds(.Controls.Item(liGI).Left * SFX, .Controls.Item(liGI).Top * SFY, _
                                                                .Controls.Item(liGI).Width * SFX, .Controls.Item(liGI).Height * SFY)
                                .Controls.Item(liGI).Font = VB6.FontChangeSize(.Controls.Item(liGI).Font, .Controls.Item(liGI).Font.Size * varScaleW)
                            End If
                        Else
                            ' Grid-only path for grids placed directly on myform.
                            If TypeOf .Controls(liGI) Is AxMSHFlexGrid Then
                                With CType(.Controls(liGI), AxMSHFlexGrid)
                                    For liRI = 0 To .Cols - 1
                                        .set_ColWidth(liRI, .get_ColWidth(liRI) * SFX)
                                    Next liRI
                                End With
                            ElseIf TypeOf .Controls(liGI) Is DataGridView Then
                                With CType(.Controls(liGI), DataGridView)
                                    For liRI = 0 To .ColumnCount - 1
                                        .Columns(liRI).Width = .Columns(liRI).Width * SFX
                                    Next liRI
                                End With
                            End If
                        End If
                    End If
                Next
            End If
            ' Outer resize. It runs whether or not the child walk ran and whether or not onlyGrid
            ' is set, so the outer Size is set last, after every child has been placed.
            If Reposition = True Then
                If ScrWidth = 1024 And ScrHeight = 768 Then
                    ResForm_Height = .Height
                    ResForm_Weight = .Width
                ElseIf ScrWidth = 800 And ScrHeight = 600 Then
                    ResForm_Height = .Height
                    ResForm_Weight = .Width
                Else
                    ResForm_Height = .Height
                    ResForm_Weight = .Width
                End If
                ' The new size is the current size times each factor. For example, a 970x740 form
                ' at SFX 1.3196 and SFY 1.3838 becomes 1280x1024.
                .Size = New Size(ResForm_Weight * SFX, ResForm_Height * SFY)
            End If
        End With
        liGI = 0
        liGJ = 0
        liRI = 0
        liRJ = 0
        varScaleW = 0
        ResForm_Weight = 0
        ResForm_Height = 0
        ' Exit Sub keeps a normal finish from falling into the error handler below.
        Exit Sub
l0:
        ' Resumes at the statement after the one that failed, so the loops keep going over the
        ' remaining controls.
        Resume Next
    End Sub
    ''' <summary>
    ''' Works like asResizeForm, but against a 1366 by 786 design and with no test on the screen
    ''' size. Whenever PMSFullScreen is True the form is rescaled, even at the design width.
    ''' </summary>
    Public Sub ResizeSelectionFormjk(ByRef asFrm As System.Windows.Forms.Form, Optional ByVal onlyGrid As Boolean = False, _
                            Optional ByVal lessW As Integer = Nothing, Optional ByVal lessH As Integer = Nothing)
        On Error Resume Next
        Dim nothing_value As Object = 0
        Dim j As Object
        Dim iResForm_Height As Double
        Dim iResForm_Weight As Double
        Dim varSFact As Double
        Dim varSFact_2 As Double
        Dim ScrWidth As Double
        Dim TLessWidth, TLessHeight, TResForm_Weight As Double
        Dim ScrHeight As Double
        Dim varResForm As Boolean
        Dim mvarNewScreenWidth, mvarNewScreenHeight As Double
        Dim TWPixel, THPixel As Double
        If PMSFullScreen Then
            ' Design size for this entry point. On a 1920x1080 screen SFX = 1920/1366 ≈ 1.4056 and
            ' SFY = 1080/786 ≈ 0.9771 times 1.406... that is, SFY = 1080/786 ≈ 1.3740. At 1366x768
            ' SFX is exactly 1 and SFY ≈ 0.9771, so widths stay the same and everything shrinks
            ' vertically by about 2 percent.
            iResForm_Weight = 1366
            iResForm_Height = 786
            If TResForm_Weight = -1 Then
                iResForm_Weight = iResForm_Weight - TLessWidth
                iResForm_Height = iResForm_Height - TLessHeight
                iResForm_Weight = iResForm_Weight + lessW
                iResForm_Height = iResForm_Height + lessH
            End If
            ' Set before dispatch, so that whichever walker runs also acts on the form itself:
            ' Resize_For_ResolutionFull scales its Size, and Resize_For_Resolution rescales its
            ' font and autoscales.
            Reposition = True
            varResForm = False
            TWPixel = VB6.TwipsPerPixelX
            THPixel = VB6.TwipsPerPixelY
            ScrHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
            ScrWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
            mvarNewScreenWidth = ScrWidth
            mvarNewScreenHeight = ScrHeight
            ' Same ratio rule as in asResizeForm: screen pixels divided by design pixels, one
            ' factor per axis.
            varSFact = ScrWidth / iResForm_Weight
            varSFact_2 = ScrHeight / iResForm_Height
            j = 1
            ' onlyGrid is passed on as each walker's fifth argument. The inner test on
            ' TResForm_Weight chooses between the two walkers, which get otherwise identical
            ' arguments.
            If onlyGrid = False Then
                If TResForm_Weight = -1 Then
                    Resize_For_Resolution(varSFact, varSFact_2, asFrm, nothing_value)
                Else
                    Resize_For_ResolutionFull(varSFact, varSFact_2, asFrm, nothing_value)
                End If
            Else
                If TResForm_Weight = -1 Then
                    Resize_For_Resolution(varSFact, varSFact_2, asFrm, nothing_value, True)
                Else
                    Resize_For_ResolutionFull(varSFact, varSFact_2, asFrm, nothing_value, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scales a form in two stages. First, when Reposition is True and onlyGrid is False, it
    ''' enlarges the form font by the mean factor, lets WinForms autoscaling resize the layout, and
    ''' measures how much the first child control grew. Then it walks up to two nested container
    ''' levels and applies that measured ratio to grids and the mean scale to fonts. Plain controls
    ''' get at most a new font here; their positions and sizes come from the autoscaling.
    ''' </summary>
    Public Sub Resize_For_Resolution(ByVal SFX As Double, ByVal SFY As Double, ByRef myform As System.Windows.Forms.Form, ByRef Wctl As Object, Optional ByVal onlyGrid As Boolean = False)
        ' Errors resume at the next statement through l0, so a single failing control does not
        ' stop the walk.
        On Error GoTo l0
        ' Loop indexes: iGI for the form's children, iGJ and iRJ for the nested levels, iRI for
        ' grid columns and rows.
        Dim iGI, iGJ As Integer
        Dim iRI, iRJ As Integer
        Dim varScaleW As Single
        Dim ResForm_Weight, ResForm_Height As Double
        ' These are declared as Object, so the ratio arithmetic below is late-bound.
        Dim HeightRatio, WidthRatio, ScrWidth, ScrHeight As Object
        Dim varInitialSize As System.Drawing.Size

        ' Starting font scale, the mean of the two screen factors. It is replaced below by the
        ' measured ratio once autoscaling runs.
        varScaleW = (SFX + SFY) / 2.0
        With myform
            ' The autoscale stage runs only for a full resize with Reposition set; in grid-only
            ' mode the ratios are not measured here.
            If Reposition = True And onlyGrid = False Then
                If (ScrWidth = 1024 And ScrHeight = 768) Then
                    ResForm_Height = .Height
                    ResForm_Weight = .Width
                ElseIf ScrWidth = 800 And ScrHeight = 600 Then
                    ResForm_Height = .Height
                    ResForm_Weight = .Width
                Else
                    ResForm_Height = .Height
                    ResForm_Weight = .Width
                End If
                ' Size of the first child control before the font change. It serves as the
                ' yardstick for how far autoscaling moved things.
                varInitialSize = myform.Controls.Item(0).Size


                ' The form font is replaced by one scaled by the mean factor, keeping its family
                ' and style. For example, 8.25 points at a factor of 1.2 becomes 9.9 points.
                myform.Font = New System.Drawing.Font(.Font.FontFamily, .Font.Size * varScaleW, .Font.Style)
                ' Applies the form's automatic scaling for the new font now, so the child sizes
                ' read next already reflect it.
                myform.PerformAutoScale()

                ' Ratio of the first child's size after autoscaling to its size before. If the
                ' child went from 200x50 to 260x65, WidthRatio and HeightRatio are both 1.3.
                HeightRatio = myform.Controls.Item(0).Size.Height / varInitialSize.Height
                WidthRatio = myform.Controls.Item(0).Size.Width / varInitialSize.Width
                ' A NaN ratio (zero divided by zero) or a zero ratio falls back to 1. A child with
                ' no size therefore leaves the grids at their current size instead of shrinking
                ' them to nothing.
                If (System.Double.IsNaN(HeightRatio) Or HeightRatio = 0) Then HeightRatio = 1
                If (System.Double.IsNaN(WidthRatio) Or WidthRatio = 0) Then WidthRatio = 1

                ' Fonts below are scaled by the mean measured ratio, which is 1.3 in the example
                ' above.
                varScaleW = (WidthRatio + HeightRatio) / 2

                ' Same fallback for the mean: NaN or zero becomes 1, so fonts keep their size.
                If System.Double.IsNaN(varScaleW) Or varScaleW = 0 Then varScaleW = 1
            End If
            ' Walk over the form's children and up to two nested GroupBox or Panel levels. The
            ' containers themselves are not moved here, because autoscaling has already placed
            ' them.
            For iGI = 0 To .Controls.Count - 1
                If TypeOf .Controls(iGI) Is GroupBox Or TypeOf .Controls(iGI) Is Panel Then
                    With .Controls(iGI)
                        For iGJ = 0 To .Controls.Count - 1
                            If TypeOf .Controls(iGJ) Is GroupBox Or TypeOf .Controls(iGJ) Is Panel Then
                                With .Controls(iGJ)
                                    For iRJ = 0 To .Controls.Count - 1
                                        If onlyGrid = False Then
                                            ' ComboBox and TextBox controls only get a larger
                                            ' font; their position and size are left to
                                            ' autoscaling.
                                            If TypeOf .Controls(iRJ) Is ComboBox Then
                                                .Controls.Item(iRJ).Font = VB6.FontChangeSize(.Controls.Item(iRJ).Font, .Controls.Item(iRJ).Font.Size * varScaleW)
                                            ElseIf TypeOf .Controls(iRJ) Is TextBox Then
                                                .Controls.Item(iRJ).Font = VB6.FontChangeSize(.Controls.Item(iRJ).Font, .Controls.Item(iRJ).Font.Size * varScaleW)
                                            ElseIf TypeOf .Controls(iRJ) Is AxMSHFlexGrid Then
                                                ' Grid column widths scale by the measured width
                                                ' ratio and row heights by the height ratio. The
                                                ' grid's bounds are then scaled by the same ratios,
                                                ' and its font is rebuilt at the mean scale with
                                                ' family and style kept.
                                                With CType(.Controls(iRJ), AxMSHFlexGrid)
                                                    For iRI = 0 To .Cols - 1
                                                        .set_ColWidth(iRI, .get_ColWidth(iRI) * WidthRatio)
                                                    Next iRI
                                                    For iRI = 0 To .Rows - 1
                                                        .set_RowHeight(iRI, .get_RowHeight(iRI) * HeightRatio)
                                                    Next iRI
                                                End With
                                                .Controls.Item(iRJ).SetBounds(.Controls.Item(iRJ).Left * WidthRatio, .Controls.Item(iRJ).Top * HeightRatio, _
                                                                           .Controls.Item(iRJ).Width * WidthRatio, .Controls.Item(iRJ).Height * HeightRatio)
                                                .Controls.Item(iRJ).Font = New System.Drawing.Font(.Controls.Item(iRJ).Font.FontFamily, .Controls.Item(iRJ).Font.Size * varScaleW, .Controls.Item(iRJ).Font.Style)
                                            ElseIf TypeOf .Controls(iRJ) Is DataGridView Then
                                                ' DataGridView column widths, header height and row
                                                ' template height scale by the measured ratios. Its
                                                ' bounds and font are not set here, and rows already
                                                ' present keep their height.
                                                With CType(.Controls(iRJ), DataGridView)
                                                    For iRI = 0 To .ColumnCount - 1
                                                        .Columns(iRI).Width = .Columns(iRI).Width * WidthRatio
                                                    Next iRI
                                                    .ColumnHeadersHeight = .ColumnHeadersHeight * HeightRatio
                                                    .RowTemplate.Height = .RowTemplate.Height * HeightRatio
                                                End With

                                            ElseIf TypeOf .Controls(iRJ) Is TabControl Then
                                                ' Tab controls go to TabResize_For_Resolutionjk with
                                                ' the measured ratios; that sub only changes grids
                                                ' inside the tab.
                                                Call TabResize_For_Resolutionjk(WidthRatio, HeightRatio, .Controls(iRJ))
                                            Else
                                            End If
                                        Else
                                            ' Grid-only mode changes only FlexGrid column widths
                                            ' here; the DataGridView branches are empty in this
                                            ' sub.
                                            If TypeOf .Controls(iRJ) Is AxMSHFlexGrid Then
                                                With CType(.Controls(iRJ), AxMSHFlexGrid)
                                                    For iRI = 0 To .Cols - 1
                                                        .set_ColWidth(iRI, .get_ColWidth(iRI) * WidthRatio)
                                                    Next iRI
                                                End With
                                            ElseIf TypeOf .Controls(iRJ) Is DataGridView Then
                                            End If
                                        End If
                                    Next
                                    If onlyGrid = False Then
                                    End If
                                End With
                            Else
                                ' Second-level plain controls follow the same per-type rules as
                                ' the third level.
                                If onlyGrid = False Then
                                    If TypeOf .Controls(iGJ) Is ComboBox Then
                                        .Controls.Item(iGJ).Font = VB6.FontChangeSize(.Controls.Item(iGJ).Font, .Controls.Item(iGJ).Font.Size * varScaleW)
                                    ElseIf TypeOf .Controls(iGJ) Is TextBox Then
                                        .Controls.Item(iGJ).Font = VB6.FontChangeSize(.Controls.Item(iGJ).Font, .Controls.Item(iGJ).Font.Size * varScaleW)
                                    ElseIf TypeOf .Controls(iGJ) Is AxMSHFlexGrid Then
                                        With CType(.Controls(iGJ), AxMSHFlexGrid)
                                            For iRI = 0 To .Cols - 1
                                                .set_ColWidth(iRI, .get_ColWidth(iRI) * WidthRatio)
                                            Next iRI
                                            For iRI = 0 To .Rows - 1
                                                .set_RowHeight(iRI, .get_RowHeight(iRI) * HeightRatio)
                                            Next iRI
                                        End With
                                        ' At this level the font is rebuilt before the bounds are
                                        ' set; both use the same ratios as the third-level grid.
                                        .Controls.Item(iGJ).Font = New System.Drawing.Font(.Controls.Item(iGJ).Font.FontFamily, .Controls.Item(iGJ).Font.Size * varScaleW, .Controls.Item(iGJ).Font.Style)
                                        .Controls.Item(iGJ).SetBounds(.Controls.Item(iGJ).Left * WidthRatio, .Controls.Item(iGJ).Top * HeightRatio, _
                                                                   .Controls.Item(iGJ).Width * WidthRatio, .Controls.Item(iGJ).Height * HeightRatio)
                                    ElseIf TypeOf .Controls(iGJ) Is DataGridView Then
                                        With CType(.Controls(iGJ), DataGridView)
                                            For iRI = 0 To .ColumnCount - 1
                                                .Columns(iRI).Width = .Columns(iRI).Width * WidthRatio
                                            Next iRI
                                            .ColumnHeadersHeight = .ColumnHeadersHeight * HeightRatio
                                            .RowTemplate.Height = .RowTemplate.Height * HeightRatio
                                        End With
                                    ElseIf TypeOf .Controls(iGJ) Is TabControl Then
                                        Call TabResize_For_Resolutionjk(WidthRatio, HeightRatio, .Controls(iGJ))
                                    Else
                                    End If
                                Else
                                    If TypeOf .Controls(iGJ) Is AxMSHFlexGrid Then
                                        With CType(.Controls(iGJ), AxMSHFlexGrid)
                                            For iRI = 0 To .Cols - 1
                                                .set_ColWidth(iRI, .get_ColWidth(iRI) * WidthRatio)
                                            Next iRI
                                        End With
                                    ElseIf TypeOf .Controls(iGJ) Is DataGridView Then
                                    End If
                                End If
                            End If
                        Next
                        If onlyGrid = False Then
                        End If
                    End With
                Else
                    ' Controls placed directly on the form follow the same per-type rules.
                    If onlyGrid = False Then
                        If TypeOf .Controls(iGI) Is ComboBox Then
                            .Controls.Item(iGI).Font = VB6.FontChangeSize(.Controls.Item(iGI).Font, .Controls.Item(iGI).Font.Size * varScaleW)
                        ElseIf TypeOf .Controls(iGI) Is TextBox Then
                            .Controls.Item(iGI).Font = VB6.FontChangeSize(.Controls.Item(iGI).Font, .Controls.Item(iGI).Font.Size * varScaleW)
                        ElseIf TypeOf .Controls(iGI) Is AxMSHFlexGrid Then
                            With CType(.Controls(iGI), AxMSHFlexGrid)
                                For iRI = 0 To .Cols - 1
                                    .set_ColWidth(iRI, .get_ColWidth(iRI) * WidthRatio)
                                Next iRI
                                For iRI = 0 To .Rows - 1
                                    .set_RowHeight(iRI, .get_RowHeight(iRI) * HeightRatio)
                                Next iRI
                            End With
                            .Controls.Item(iGI).Font = New System.Drawing.Font(.Controls.Item(iGI).Font.FontFamily, .Controls.Item(iGI).Font.Size * varScaleW, .Controls.Item(iGI).Font.Style)
                            .Controls.Item(iGI).SetBounds(.Controls.Item(iGI).Left * WidthRatio, .Controls.Item(iGI).Top * HeightRatio, _
                                                       .Controls.Item(iGI).Width * WidthRatio, .Controls.Item(iGI).Height * HeightRatio)
                        ElseIf TypeOf .Controls(iGI) Is DataGridView Then
                            With CType(.Controls(iGI), DataGridView)
                                For iRI = 0 To .ColumnCount - 1
                                    .Columns(iRI).Width = .Columns(iRI).Width * WidthRatio
                                Next iRI
                                .ColumnHeadersHeight = .ColumnHeadersHeight * HeightRatio
                                .RowTemplate.Height = .RowTemplate.Height * HeightRatio
                            End With
                        ElseIf TypeOf .Controls(iGI) Is TabControl Then
                            Call TabResize_For_Resolutionjk(WidthRatio, HeightRatio, .Controls(iGI))
                        Else
                        End If
                    End If
                End If
            Next
        End With
        iGI = 0
        iGJ = 0
        iRI = 0
        iRJ = 0
        varScaleW = 0
        ResForm_Weight = 0
        ResForm_Height = 0
        Exit Sub
l0:
        Resume Next
    End Sub
    ''' <summary>
    ''' Scales only the grids inside a TabControl. It walks the tab's pages, their children and one
    ''' more GroupBox or Panel level. For AxMSHFlexGrid it changes column widths, row heights,
    ''' bounds and font; for DataGridView it changes column widths, header height and row template
    ''' height. ComboBoxes and other controls fall into empty branches and stay as they are, and the
    ''' tab control itself is not resized.
    ''' </summary>
    Public Sub TabResize_For_Resolutionjk(ByVal SFX As Double, ByVal SFY As Double, ByRef mytab As TabControl, Optional ByVal onlyGrid As Boolean = False)
        ' Errors resume at the next statement through l0, as in the other walkers.
        On Error GoTo l0
        ' Loop indexes: iGI for the tab's children (normally its pages), iGJ and iRJ for the
        ' nested levels, iRI for grid columns and rows.
        Dim iGI, iGJ As Integer
        Dim iRI, iRJ As Integer
        Dim varScaleW As Single
        Dim ResForm_Weight, ResForm_Height, varScaleH As Double

        ' Mean factor for grid fonts. With SFX 1.3 and SFY 1.2 it is 1.25.
        varScaleW = (SFX + SFY) / 2.0
        ' Vertical factor, used for DataGridView header and row template heights.
        varScaleH = SFY


      With mytab
            ' The first level is normally the tab pages; TabPage derives from Panel, so each page
            ' is opened as a container.
            For iGI = 0 To .Controls.Count - 1
                If TypeOf .Controls(iGI) Is GroupBox Or TypeOf .Controls(iGI) Is Panel Then
                    With .Controls(iGI)
                        For iGJ = 0 To .Controls.Count - 1
                            ' A GroupBox or Panel on a page opens the innermost level.
                            If TypeOf .Controls(iGJ) Is GroupBox Or TypeOf .Controls(iGJ) Is Panel Then
                                With .Controls(iGJ)
                                    For iRJ = 0 To .Controls.Count - 1
                                        If onlyGrid = False Then
                                            If TypeOf .Controls(iRJ) Is ComboBox Then
                                            ElseIf TypeOf .Controls(iRJ) Is AxMSHFlexGrid Then
                                                ' A grid in a nested container: columns scale by SFX
                                                ' and rows by SFY, then its bounds scale on both
                                                ' axes and it gets a new font at the mean scale.
                                                With CType(.Controls(iRJ), AxMSHFlexGrid)
                                                    For iRI = 0 To .Cols - 1
                                                        .set_ColWidth(iRI, .get_ColWidth(iRI) * SFX)
                                                    Next iRI
                                                    For iRI = 0 To .Rows - 1
                                                        .set_RowHeight(iRI, .get_RowHeight(iRI) * SFY)
                                                    Next iRI
                                                End With
                                                .Controls.Item(iRJ).SetBounds(.Controls.Item(iRJ).Left * SFX, .Controls.Item(iRJ).Top * SFY, _
                                                                           .Controls.Item(iRJ).Width * SFX, .Controls.Item(iRJ).Height * SFY)
                                                .Controls.Item(iRJ).Font = New System.Drawing.Font(.Controls.Item(iRJ).Font.FontFamily, .Controls.Item(iRJ).Font.Size * varScaleW, .Controls.Item(iRJ).Font.Style)
                                            ElseIf TypeOf .Controls(iRJ) Is DataGridView Then
                                                ' DataGridView keeps its bounds and font here; only
                                                ' its column widths and heights change.
                                                With CType(.Controls(iRJ), DataGridView)
                                                    For iRI = 0 To .ColumnCount - 1
                                                        .Columns(iRI).Width = .Columns(iRI).Width * SFX
                                                    Next iRI
                                                    .ColumnHeadersHeight = .ColumnHeadersHeight * varScaleH
                                                    .RowTemplate.Height = .RowTemplate.Height * varScaleH
                                                End With
                                            Else
                                            End If
                                        Else
                                            ' Grid-only path: only FlexGrid column widths change,
                                            ' by SFX.
                                            If TypeOf .Controls(iRJ) Is AxMSHFlexGrid Then
                                                With CType(.Controls(iRJ), AxMSHFlexGrid)
                                                    For iRI = 0 To .Cols - 1
                                                        .set_ColWidth(iRI, .get_ColWidth(iRI) * SFX)
                                                    Next iRI
                                                End With
                                            ElseIf TypeOf .Controls(iRJ) Is DataGridView Then
                                               
                                            End If
                                        End If
                                    Next
                                    If onlyGrid = False Then
                                    End If
                                End With
                            Else
                                ' Controls placed directly on a page, handled by the same
                                ' grid-only rules.
                                If onlyGrid = False Then
                                    If TypeOf .Controls(iGJ) Is ComboBox Then
                                    ElseIf TypeOf .Controls(iGJ) Is AxMSHFlexGrid Then
                                        ' Page-level FlexGrid: inner sizes first, then font, then
                                        ' bounds.
                                        With CType(.Controls(iGJ), AxMSHFlexGrid)
                                            For iRI = 0 To .Cols - 1
                                                .set_ColWidth(iRI, .get_ColWidth(iRI) * SFX)
                                            Next iRI
                                            For iRI = 0 To .Rows - 1
                                                .set_RowHeight(iRI, .get_RowHeight(iRI) * SFY)
                                            Next iRI
                                        End With
                                        .Controls.Item(iGJ).Font = New System.Drawing.Font(.Controls.Item(iGJ).Font.FontFamily, .Controls.Item(iGJ).Font.Size * varScaleW, .Controls.Item(iGJ).Font.Style)
                                        .Controls.Item(iGJ).SetBounds(.Controls.Item(iGJ).Left * SFX, .Controls.Item(iGJ).Top * SFY, _
                                                                   .Controls.Item(iGJ).Width * SFX, .Controls.Item(iGJ).Height * SFY)
                                    ElseIf TypeOf .Controls(iGJ) Is DataGridView Then
                                        With CType(.Controls(iGJ), DataGridView)
                                            For iRI = 0 To .ColumnCount - 1
                                                .Columns(iRI).Width = .Columns(iRI).Width * SFX
                                            Next iRI
                                            .ColumnHeadersHeight = .ColumnHeadersHeight * varScaleH
                                            .RowTemplate.Height = .RowTemplate.Height * varScaleH
                                        End With
                                    Else
                                    End If
                                Else
                                    If TypeOf .Controls(iGJ) Is AxMSHFlexGrid Then
                                        With CType(.Controls(iGJ), AxMSHFlexGrid)
                                            For iRI = 0 To .Cols - 1
                                                .set_ColWidth(iRI, .get_ColWidth(iRI) * SFX)
                                            Next iRI
                                        End With
                                    ElseIf TypeOf .Controls(iGJ) Is DataGridView Then
                                    End If
                                End If
                            End If
                        Next
                        If onlyGrid = False Then
                        End If
                    End With
                Else
                    ' Controls placed directly on the tab control rather than on one of its pages.
                    If onlyGrid = False Then
                        If TypeOf .Controls(iGI) Is ComboBox Then
                        ElseIf TypeOf .Controls(iGI) Is AxMSHFlexGrid Then
                            ' Handled like the page-level grids: columns by SFX, rows by SFY, then
                            ' font and bounds.
                            With CType(.Controls(iGI), AxMSHFlexGrid)
                                For iRI = 0 To .Cols - 1
                                    .set_ColWidth(iRI, .get_ColWidth(iRI) * SFX)
                                Next iRI
                                For iRI = 0 To .Rows - 1
                                    .set_RowHeight(iRI, .get_RowHeight(iRI) * SFY)
                                Next iRI
                            End With
                            .Controls.Item(iGI).Font = New System.Drawing.Font(.Controls.Item(iGI).Font.FontFamily, .Controls.Item(iGI).Font.Size * varScaleW, .Controls.Item(iGI).Font.Style)
                            .Controls.Item(iGI).SetBounds(.Controls.Item(iGI).Left * SFX, .Controls.Item(iGI).Top * SFY, _
                                                       .Controls.Item(iGI).Width * SFX, .Controls.Item(iGI).Height * SFY)

                        ElseIf TypeOf .Controls(iGJ) Is DataGridView Then
                            With CType(.Controls(iGI), DataGridView)
                                For iRI = 0 To .ColumnCount - 1
                                    .Columns(iRI).Width = .Columns(iRI).Width * SFX
                                Next iRI
                                .ColumnHeadersHeight = .ColumnHeadersHeight * varScaleH
                                .RowTemplate.Height = .RowTemplate.Height * varScaleH

                            End With
                        Else
                        End If
                    End If
                End If
            Next
        End With
        iGI = 0
        iGJ = 0
        iRI = 0
        iRJ = 0
        varScaleW = 0
        ResForm_Weight = 0
        ResForm_Height = 0
        ' Exit Sub keeps a normal finish from falling into the error handler.
        Exit Sub
l0:
        ' Resumes after the failing statement, so the remaining controls are still processed.
        Resume Next
    End Sub
End Module
