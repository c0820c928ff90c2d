' Holds global settings read from PROTOXHM.CFG in the license folder, or fixed defaults when that
' file is absent. load_OXHM_CFG_details must run before any code reads the cfg_ fields, which keep
' their type defaults until then.
Option Strict Off
Option Explicit On

Imports PRITARA.NUMERIC_FUNCTIONS

Module PROT_SETTINGS

    '-----------------------------------
    Public Const My_OxhmCFG_Name As String = "PROTOXHM.CFG"

    Public cfg_HM_GENN As String

    Public cfg_HM_EKD_DIPL As String

    Public cfg_OXHM_EDRA As String
    Public cfg_OXHM_XRHSH As String
    Public cfg_OXHM_PROTO_ETOS As String
    Public cfg_OXHM_COMM_VALUE As Decimal

    Public cfg_PAKETO As String


    Public cfg_SEND_HTM As Boolean

    Public Sub load_OXHM_CFG_details()

        ' Dir returns the file name when the file exists, and comparing in upper case makes the
        ' match ignore letter case.
        If UCase(Dir(My_License_Dir & My_OxhmCFG_Name, FileAttribute.Normal)) = UCase(My_OxhmCFG_Name) Then


            ' Clears any read-only or hidden attribute before the file is opened.
            SetAttr(My_License_Dir & My_OxhmCFG_Name, FileAttribute.Normal)
            FileOpen(1, My_License_Dir & My_OxhmCFG_Name, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim ln As String
            ' Only one field is read, so the whole settings record must be held in that first
            ' field.
            Input(1, ln)

            FileClose(1)

            ' The record is fixed-width, using 1-based Mid positions 1-8, 9-16, 17-19, 20-22,
            ' 23-26, 27-41 (a decimal), 42-44 and a one-character flag at 45. Each piece is
            ' trimmed.
            cfg_HM_GENN = Trim(Mid(ln, 1, 8))
            cfg_HM_EKD_DIPL = Trim(Mid(ln, 9, 8))

            cfg_OXHM_EDRA = Trim(Mid(ln, 17, 3))
            cfg_OXHM_XRHSH = Trim(Mid(ln, 20, 3))
            cfg_OXHM_PROTO_ETOS = Trim(Mid(ln, 23, 4))
            ' CDec throws an error if this 15-character slot does not hold a number.
            cfg_OXHM_COMM_VALUE = CDec(Trim(Mid(ln, 27, 15)))
            cfg_PAKETO = Trim(Mid(ln, 42, 3))

            If Trim(Mid(ln, 45, 1)) = "1" Then
                cfg_SEND_HTM = True
            Else
                cfg_SEND_HTM = False
            End If

        Else

            ' Without a file, defaults are used. When My_ASFYSAE is 1029, the date field is built
            ' from "1979" followed by the current month and day; otherwise it is all zeros.
            If My_ASFYSAE = 1029 Then
                cfg_HM_GENN = "1979" & STRZERO(Month(Now), 2, "") & STRZERO(DateTime.Now.Day, 2, "")
            Else
                cfg_HM_GENN = "00000000"
            End If
            cfg_HM_EKD_DIPL = "00000000"

            cfg_OXHM_EDRA = "000"
            cfg_OXHM_XRHSH = "000"
            cfg_PAKETO = "000"
            cfg_SEND_HTM = False
            ' The year field defaults to the current year.
            cfg_OXHM_PROTO_ETOS = STRZERO(Year(Now), 4, "")
            cfg_OXHM_COMM_VALUE = 0
        End If
    End Sub
End Module
