Imports ADODB
Imports System.Math
Imports C1.Win.C1FlexGrid

Imports CALRARIA.PUB_CLASS
Imports CALRARIA.PubEpeks
Imports CALRARIA.PubSEPtember

Imports CALRARIA.RtEpeks

Partial Public Class frm_PYRSYNTOMH_NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps cover codes in line with the checked items of chklst_BRIVELIA_ADDKALYPS by calling
    ''' FixkKalypsCheck with a code and True or False. A package code and a category code are parsed
    ''' from fixed text columns and handed to FindPaketXar and get_pyr_kin_eidos, which yield
    ''' nosokomeio_prior and kin_eidos. Those two values pick one table of item-to-code rules. A
    ''' call whose SenderName is the package combo's name clears every code, then re-sets the codes
    ''' of every checked item. Any other call handles only ItemIndex, clearing its codes on an
    ''' uncheck or setting them on a check.
    ''' </summary>
    Private Sub AddBRIVELIA_SymplKalyps(Optional ByVal ItemIndex As Short = 0, Optional ByVal ItemNewValue As Boolean = False, Optional ByVal SenderName As String = "")
        ' Declared Short, so the Decimal from CDec is narrowed on assignment: a code above 32767
        ' throws an overflow, and a fractional one is rounded.
        Dim paketo As Short = 0
        ' Tier code; only the values 0, 1 and 2 have rule branches below.
        Dim nosokomeio_prior As Short = 0
        ' Category code, narrowed to Short in the same way as paketo.
        Dim kathg_kin As Short = 0
        ' Rule table selector; the If chain below tests the values 0 to 3 in that order.
        Dim kin_eidos As Short = 0

        Dim iret As Short = 0
        kathg_kin = 0
        paketo = 0
        nosokomeio_prior = 0
        kin_eidos = 0
        iret = 0

        ' With the first package entry selected the method returns before any clear, so linked
        ' codes keep their current state.
        If cmb_PYR_ASF_PAKETO.SelectedIndex = 0 Then Exit Sub

        ' The package code is read from fixed columns 205 to 209 of the item text. A blank or
        ' non-numeric field there makes CDec throw.
        paketo = CDec(Trim(Mid(cmb_PYR_ASF_PAKETO.Items(cmb_PYR_ASF_PAKETO.SelectedIndex), 205, 5)))

        ' nosokomeio_prior starts at 0, so the tier 0 rules apply unless this call changes it.
        Call FindPaketXar(paketo, nosokomeio_prior)

        ' The category code comes from fixed columns 151 to 154 of the item text. A SelectedIndex
        ' of -1 makes Items(-1) throw, so a category must be selected.
        kathg_kin = CDec(Trim(Mid(cmb_PYR_ASF_KATHG_KIN.Items(cmb_PYR_ASF_KATHG_KIN.SelectedIndex), 151, 4)))

        ' If get_pyr_kin_eidos leaves kin_eidos unchanged, the kin_eidos = 0 rules apply.
        kin_eidos = 0
        ' The two lookups do not feed each other here; their results meet only in the If chain
        ' below.
        Call get_pyr_kin_eidos(kathg_kin, kin_eidos)

        ' A package change first clears every linked code, then the tier rules below re-check
        ' codes from the list's current states, so only the new tier's subset remains. For
        ' example, moving to nosokomeio_prior 1 with item 0 checked clears 23 to 28, then sets
        ' only 23, 25 and 27.
        If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name Then
            ' This list is the union of every code any branch below can set. A code added to a set
            ' branch but not here stays checked after a package change.
            Call FixkKalypsCheck(23, False)
            Call FixkKalypsCheck(24, False)
            Call FixkKalypsCheck(25, False)
            Call FixkKalypsCheck(26, False)
            Call FixkKalypsCheck(27, False)
            Call FixkKalypsCheck(28, False)
            Call FixkKalypsCheck(29, False)
            Call FixkKalypsCheck(31, False)
            Call FixkKalypsCheck(32, False)
            Call FixkKalypsCheck(33, False)
            Call FixkKalypsCheck(34, False)
            Call FixkKalypsCheck(35, False)
            Call FixkKalypsCheck(36, False)
            ' 50 and 51 come from item 4, under kin_eidos 0 and 2 only.
            Call FixkKalypsCheck(50, False)
            Call FixkKalypsCheck(51, False)
            ' 223 to 226, 229 and 231 to 234 are what kin_eidos 2 sets in place of 23 to 26, 29
            ' and 31 to 34.
            Call FixkKalypsCheck(223, False)
            Call FixkKalypsCheck(224, False)
            Call FixkKalypsCheck(225, False)
            Call FixkKalypsCheck(226, False)
            Call FixkKalypsCheck(229, False)
            Call FixkKalypsCheck(231, False)
            Call FixkKalypsCheck(232, False)
            Call FixkKalypsCheck(233, False)
            Call FixkKalypsCheck(234, False)
            ' 171, 122 and 164 are set only under kin_eidos 1, by items 5, 6 and 7.
            Call FixkKalypsCheck(171, False)
            Call FixkKalypsCheck(122, False)
            Call FixkKalypsCheck(164, False)
            ' 331 and 333 are set only under kin_eidos 3, by item 2.
            Call FixkKalypsCheck(331, False)
            Call FixkKalypsCheck(333, False)
        ElseIf Not ItemNewValue Then
            ' A call with no arguments lands here, clears item 0's codes and sets none.
            If ItemIndex = 0 Then
                ' Each item's clear list covers that item's codes under every kin_eidos and tier,
                ' so an uncheck undoes whatever its check set, even if the tier has changed since.
                ' For example, item 2 clears 31 to 34, 231 to 234, 331 and 333.
                Call FixkKalypsCheck(23, False)
                Call FixkKalypsCheck(24, False)
                Call FixkKalypsCheck(25, False)
                Call FixkKalypsCheck(26, False)
                Call FixkKalypsCheck(27, False)
                Call FixkKalypsCheck(28, False)

                Call FixkKalypsCheck(223, False)
                Call FixkKalypsCheck(224, False)
                Call FixkKalypsCheck(225, False)
                Call FixkKalypsCheck(226, False)
            End If
            ' Item 1 owns 29 under kin_eidos 0 and 229 under kin_eidos 2.
            If ItemIndex = 1 Then
                Call FixkKalypsCheck(29, False)
                Call FixkKalypsCheck(229, False)
            End If
            If ItemIndex = 2 Then
                Call FixkKalypsCheck(31, False)
                Call FixkKalypsCheck(32, False)
                Call FixkKalypsCheck(33, False)
                Call FixkKalypsCheck(34, False)
                Call FixkKalypsCheck(231, False)
                Call FixkKalypsCheck(232, False)
                Call FixkKalypsCheck(233, False)
                Call FixkKalypsCheck(234, False)
                Call FixkKalypsCheck(331, False)
                Call FixkKalypsCheck(333, False)
            End If
            If ItemIndex = 3 Then
                Call FixkKalypsCheck(35, False)
                Call FixkKalypsCheck(36, False)
            End If
            If ItemIndex = 4 Then
                Call FixkKalypsCheck(50, False)
                Call FixkKalypsCheck(51, False)
            End If
            If ItemIndex = 5 Then
                Call FixkKalypsCheck(171, False)
            End If
            If ItemIndex = 6 Then
                Call FixkKalypsCheck(122, False)
            End If
            ' An ItemIndex outside 0 to 7 matches none of these tests, so it clears nothing here
            ' and, with ItemNewValue False, sets nothing below.
            If ItemIndex = 7 Then
                Call FixkKalypsCheck(164, False)
            End If
        End If

        ' kin_eidos picks which list items take effect and which codes they map to. Values other
        ' than 0 to 3 get only the clears above.
        If kin_eidos = 0 Then
            ' Within a kin_eidos, tier 0 sets the whole group, tier 1 the odd member of each pair
            ' (23, 25, 27) and tier 2 the even one (24, 26, 28). Item 1 has no codes under tier 1
            ' and item 4 none under tier 2. A nosokomeio_prior outside 0 to 2 sets nothing.
            If nosokomeio_prior = 0 Then
                ' And binds tighter than Or and neither short-circuits, so this reads (package
                ' sender And item checked) Or (this item And newly checked). GetItemChecked runs
                ' on every call, so the list must hold items 0 to 7 or these tests throw.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(0) Or ItemIndex = 0 And ItemNewValue = True Then
                    ' Traced: a package sender with item 0 checked gives True Or (whatever) =
                    ' True. Another sender with ItemIndex 0 and ItemNewValue True gives False Or
                    ' True = True. An uncheck of item 0 gives False Or False, so nothing is set
                    ' after the clears above.
                    Call FixkKalypsCheck(23, True)
                    Call FixkKalypsCheck(24, True)
                    Call FixkKalypsCheck(25, True)
                    Call FixkKalypsCheck(26, True)
                    Call FixkKalypsCheck(27, True)
                    Call FixkKalypsCheck(28, True)
                End If
                ' Every test reads the current item states, so on a package change each checked
                ' item is re-applied in turn, not just the one named by ItemIndex.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(1) Or ItemIndex = 1 And ItemNewValue = True Then
                    Call FixkKalypsCheck(29, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                    Call FixkKalypsCheck(31, True)
                    Call FixkKalypsCheck(32, True)
                    Call FixkKalypsCheck(33, True)
                    Call FixkKalypsCheck(34, True)
                End If

                ' At tier 0, item 3 sets both 35 and 36 under kin_eidos 0, 1 and 2, and sets only
                ' 35 under kin_eidos 3.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(35, True)
                    Call FixkKalypsCheck(36, True)
                End If

                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(4) Or ItemIndex = 4 And ItemNewValue = True Then
                    Call FixkKalypsCheck(50, True)
                    Call FixkKalypsCheck(51, True)
                End If

            ElseIf nosokomeio_prior = 1 Then
                ' A single check here sets only the odd codes and runs no clears. Any of 24, 26 or
                ' 28 that is already set stays set until a package change or an uncheck of item 0
                ' clears it.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(0) Or ItemIndex = 0 And ItemNewValue = True Then
                    Call FixkKalypsCheck(23, True)
                    Call FixkKalypsCheck(25, True)
                    Call FixkKalypsCheck(27, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                    Call FixkKalypsCheck(31, True)
                    Call FixkKalypsCheck(33, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(35, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(4) Or ItemIndex = 4 And ItemNewValue = True Then
                    ' Item 4 keeps both 50 and 51 under tier 1, instead of splitting the pair by
                    ' tier as items 0, 2 and 3 do.
                    Call FixkKalypsCheck(50, True)
                    Call FixkKalypsCheck(51, True)
                End If

            ElseIf nosokomeio_prior = 2 Then
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(0) Or ItemIndex = 0 And ItemNewValue = True Then
                    Call FixkKalypsCheck(24, True)
                    Call FixkKalypsCheck(26, True)
                    Call FixkKalypsCheck(28, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(1) Or ItemIndex = 1 And ItemNewValue = True Then
                    Call FixkKalypsCheck(29, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                    Call FixkKalypsCheck(32, True)
                    Call FixkKalypsCheck(34, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(36, True)
                End If
            End If

        ElseIf kin_eidos = 1 Then
            ' kin_eidos 1 has rules only for item 3 and items 5 to 7. Items 0, 1, 2 and 4 set
            ' nothing here, so after a package change their codes stay cleared.
            If nosokomeio_prior = 0 Then
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(35, True)
                    Call FixkKalypsCheck(36, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(5) Or ItemIndex = 5 And ItemNewValue = True Then
                    Call FixkKalypsCheck(171, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(6) Or ItemIndex = 6 And ItemNewValue = True Then
                    Call FixkKalypsCheck(122, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(7) Or ItemIndex = 7 And ItemNewValue = True Then
                    Call FixkKalypsCheck(164, True)
                End If
            ElseIf nosokomeio_prior = 1 Then
                ' Tier 1 sets nothing for items 6 and 7, while tiers 0 and 2 both set 122 and 164.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(35, True)
                End If
                ' 171 is set for item 5 in all three tiers, whereas item 3 splits into 35 for tier
                ' 1 and 36 for tier 2.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(5) Or ItemIndex = 5 And ItemNewValue = True Then
                    Call FixkKalypsCheck(171, True)
                End If
            ElseIf nosokomeio_prior = 2 Then
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(36, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(5) Or ItemIndex = 5 And ItemNewValue = True Then
                    Call FixkKalypsCheck(171, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(6) Or ItemIndex = 6 And ItemNewValue = True Then
                    Call FixkKalypsCheck(122, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(7) Or ItemIndex = 7 And ItemNewValue = True Then
                    Call FixkKalypsCheck(164, True)
                End If
            End If

        ElseIf kin_eidos = 2 Then
            If nosokomeio_prior = 0 Then
                ' kin_eidos 2 keeps 27 and 28 but swaps 23 to 26 for 223 to 226. Items 1 and 2 use
                ' 229 and 231 to 234, and items 3 and 4 map as they do under kin_eidos 0.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(0) Or ItemIndex = 0 And ItemNewValue = True Then
                    Call FixkKalypsCheck(27, True)
                    Call FixkKalypsCheck(28, True)
                    Call FixkKalypsCheck(223, True)
                    Call FixkKalypsCheck(224, True)
                    Call FixkKalypsCheck(225, True)
                    Call FixkKalypsCheck(226, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(1) Or ItemIndex = 1 And ItemNewValue = True Then
                    Call FixkKalypsCheck(229, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                    ' Item 2 maps to these four here, to 31 to 34 under kin_eidos 0, and to 331
                    ' and 333 under kin_eidos 3.
                    Call FixkKalypsCheck(231, True)
                    Call FixkKalypsCheck(232, True)
                    Call FixkKalypsCheck(233, True)
                    Call FixkKalypsCheck(234, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(35, True)
                    Call FixkKalypsCheck(36, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(4) Or ItemIndex = 4 And ItemNewValue = True Then
                    Call FixkKalypsCheck(50, True)
                    Call FixkKalypsCheck(51, True)
                End If
            ElseIf nosokomeio_prior = 1 Then
                ' Tier 1 again takes the odd member of each pair: 27, 223 and 225 for item 0, and
                ' 231 and 233 for item 2.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(0) Or ItemIndex = 0 And ItemNewValue = True Then
                    Call FixkKalypsCheck(27, True)
                    Call FixkKalypsCheck(223, True)
                    Call FixkKalypsCheck(225, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                    Call FixkKalypsCheck(231, True)
                    Call FixkKalypsCheck(233, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(35, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(4) Or ItemIndex = 4 And ItemNewValue = True Then
                    Call FixkKalypsCheck(50, True)
                    Call FixkKalypsCheck(51, True)
                End If
            ElseIf nosokomeio_prior = 2 Then
                ' Tier 2 takes the even members: 28, 224 and 226 for item 0, and 232 and 234 for
                ' item 2.
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(0) Or ItemIndex = 0 And ItemNewValue = True Then
                    Call FixkKalypsCheck(28, True)
                    Call FixkKalypsCheck(224, True)
                    Call FixkKalypsCheck(226, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(1) Or ItemIndex = 1 And ItemNewValue = True Then
                    Call FixkKalypsCheck(229, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                    Call FixkKalypsCheck(232, True)
                    Call FixkKalypsCheck(234, True)
                End If
                If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                    Call FixkKalypsCheck(36, True)
                End If
            End If

        ElseIf kin_eidos = 3 Then
            ' kin_eidos 3 has no tier test, so nosokomeio_prior is ignored and only items 2 and 3
            ' act. For example, tier 2 with item 3 checked sets 35, where the other tables would
            ' set 36.
            If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(2) Or ItemIndex = 2 And ItemNewValue = True Then
                Call FixkKalypsCheck(331, True)
                Call FixkKalypsCheck(333, True)
            End If
            If SenderName.Trim = cmb_PYR_ASF_PAKETO.Name And chklst_BRIVELIA_ADDKALYPS.GetItemChecked(3) Or ItemIndex = 3 And ItemNewValue = True Then
                Call FixkKalypsCheck(35, True)
            End If

        End If

    End Sub

End Class
