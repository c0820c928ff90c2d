' Holds program-wide public values and two routines that walk a form's controls. LoadColors
' recursively applies a beige background and black text, giving the PACONTROLS text boxes a single
' border and turning ListView items black. LoadVisualStyle changes no control; it looks at direct
' children for certain C1 controls and, if it finds one, returns the colour and C1 visual styles
' for the selected scheme through its ByRef parameters.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports ADODB
Imports System.Windows.Forms
Module PROT_COMMON

    Public Todays_Date As String ''ΤΡΕΧΟΥΣΗ ΗΜΕΡΟΜΗΝΙΑ
    Public pubKLADOS As Short
    Public My_License_Dir As String, My_ASFYSAE As Short
    Public CodePraYpall As Integer = 1
    Public CodePraPAOK As Integer = 7777
    Public CodePraCYLATRA As Integer = 1
    ''' <summary>What ConfirmReject answers: "1" confirm, "2" reject.</summary>
    Public ClipConfReg As String



    ''' <summary>
    ''' Recurses through the whole control tree; exceptions are swallowed, so a failure stops the
    ''' rest of that level without reporting.
    ''' </summary>
    Sub LoadColors(ByVal ColoredControl As Control)
        Dim VisualStyleColor As System.Drawing.Color

        VisualStyleColor = System.Drawing.Color.FromArgb(230, 216, 174)

        Dim txtEdit As PACONTROLS.txtMyString
        Dim txtDate As PACONTROLS.txtMyDate
        Dim txtNumber As PACONTROLS.txtMyNumber
        Dim ErrExc As Exception

        ' A ListView passed in, directly or through the recursion, skips the loop and only has its
        ' items' text set to black.
        If TypeOf ColoredControl Is ListView Then
        Else
            Try
                If TypeOf ColoredControl Is Form Then
                    ColoredControl.BackColor = VisualStyleColor
                End If
                ' The loop variable reuses the parameter, but the Controls collection is read once
                ' at the start, so iteration covers the original control's children.
                For Each ColoredControl In ColoredControl.Controls
                    If TypeOf ColoredControl Is PACONTROLS.txtMyString Then
                        txtEdit = ColoredControl
                        txtEdit.Appearance = BorderStyle.FixedSingle
                    End If
                    If TypeOf ColoredControl Is PACONTROLS.txtMyDate Then
                        txtDate = ColoredControl
                        txtDate.Appearance = BorderStyle.FixedSingle
                    End If
                    If TypeOf ColoredControl Is PACONTROLS.txtMyNumber Then
                        txtNumber = ColoredControl
                        txtNumber.Appearance = BorderStyle.FixedSingle
                    End If
                    ' Labels, combo boxes and the three PACONTROLS boxes keep their own
                    ' background; every other child, including panels and ListViews, gets the
                    ' beige colour.
                    If TypeOf ColoredControl Is System.Windows.Forms.Label Or TypeOf ColoredControl Is System.Windows.Forms.ComboBox Or TypeOf ColoredControl Is PACONTROLS.txtMyString _
                           Or TypeOf ColoredControl Is PACONTROLS.txtMyDate Or TypeOf ColoredControl Is PACONTROLS.txtMyNumber Then
                    Else
                        ColoredControl.BackColor = VisualStyleColor
                    End If
                    ColoredControl.ForeColor = System.Drawing.Color.Black

                    ' Recursing on each child styles nested containers and reaches child ListViews
                    ' through the branch above.
                    LoadColors(ColoredControl)
                Next
                Return
            Catch ex As Exception
                ErrExc = ex
                Return
            End Try

        End If


        ' Reached only for a ListView, because the non-ListView path returns from inside the Try.
        Try
            Dim MyLV As ListView = ColoredControl
            Dim I As Short
            For I = 0 To MyLV.Items.Count - 1
                MyLV.Items(I).ForeColor = Color.Black
            Next
        Catch ex As Exception
            Dim Catchit As Exception = ex
        End Try

    End Sub
    ''' <summary>
    ''' Outputs are assigned only when at least one direct child, without recursion, is one of the
    ''' listed C1 types; otherwise VsColor, Vs and VsGrid keep what the caller passed.
    ''' </summary>
    Sub LoadVisualStyle(ByVal ColoredControl As Control, ByVal SelectedVS As Integer, ByRef VsColor As System.Drawing.Color, ByRef Vs As C1.Win.C1Input.VisualStyle, ByRef VsGrid As C1.Win.C1FlexGrid.VisualStyle)
        Dim ErrExc As Exception

        Try
            For Each ColoredControl In ColoredControl.Controls
                If TypeOf ColoredControl Is C1.Win.C1FlexGrid.C1FlexGrid Or TypeOf ColoredControl Is C1.Win.C1Command.C1ToolBar Or TypeOf ColoredControl Is C1.Win.C1Command.C1DockingTab Or TypeOf ColoredControl Is C1.Win.C1Command.C1CommandDock Or TypeOf ColoredControl Is C1.Win.C1Input.C1Button Then
                    ' SelectedVS 0, 1 and 2 choose the Office2007 Black, Blue and Silver schemes
                    ' with their accent colours; any other value leaves the outputs unchanged, and
                    ' repeated matches assign the same values again.
                    If SelectedVS = 0 Then
                        VsColor = System.Drawing.Color.FromArgb(215, 107, 36)
                        Vs = C1.Win.C1Input.VisualStyle.Office2007Black
                        VsGrid = C1.Win.C1FlexGrid.VisualStyle.Office2007Black
                    End If
                    If SelectedVS = 1 Then
                        VsColor = System.Drawing.Color.FromArgb(32, 88, 157)
                        Vs = C1.Win.C1Input.VisualStyle.Office2007Blue
                        VsGrid = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
                    End If
                    If SelectedVS = 2 Then
                        VsColor = System.Drawing.Color.Black
                        Vs = C1.Win.C1Input.VisualStyle.Office2007Silver
                        VsGrid = C1.Win.C1FlexGrid.VisualStyle.Office2007Silver
                    End If
                End If

            Next
        Catch ex As Exception
            ErrExc = ex
        End Try

    End Sub
End Module
