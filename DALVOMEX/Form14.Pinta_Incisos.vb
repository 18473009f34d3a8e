Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the picture box of one question with the image for its chosen option. The slot comes
    ''' from the class field gr, not from a parameter, so gr must already point at the question
    ''' before this is called. Each call sets exactly one control, or none.
    ''' </summary>
    Public Sub Pinta_Incisos(ByVal vvalor As String)


        ' Only gr values 0 to 30 match a case. Any other value, including a negative one, falls
        ' through without painting anything. It also never reads reactivo, because reactivo(gr) is
        ' only evaluated inside a matched case.
        Select Case gr
            ' The index is zero-based but the control names are one-based: gr 0 paints imag1, gr 9
            ' paints imag10, gr 30 paints imag31. Keep that offset if blocks are added or
            ' reordered.
            Case 0
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' The "X" test comes before vvalor is looked at. A question marked "X" always
                    ' gets the disabled image, whatever option value is passed in.
                    Case Is = "X"
                        ' Trace: gr 0, reactivo(0) equal to "X" and vvalor "2" land here, so imag1
                        ' gets btn_inhabil and the "2" is never compared. The match is exact text
                        ' equality, not Like or Contains. Under Option Compare Binary, the Visual
                        ' Basic default, it is case-sensitive, so "x" falls to Case Else. So do
                        ' "XX" and a padded "X ", because Visual Basic does not trim strings when
                        ' it compares them.
                        imag1.Image = My.Resources.Resources.btn_inhabil
                    ' Everything that is not exactly "X" reaches this branch, including an empty
                    ' string. For those, only vvalor decides the image.
                    Case Else
                        ' vvalor is compared as text, not as a number. A value such as "00", " 1"
                        ' or "1.0" matches none of the cases below.
                        Select Case vvalor
                            ' Option values are zero-based while the resource names are one-based:
                            ' "0" shows btnop1op and "3" shows btnop4op.
                            Case = "0"
                                ' Trace: gr 0, reactivo(0) "" and vvalor "0" reach this line, so
                                ' imag1 shows btnop1op. vvalor is declared As String, and Visual
                                ' Basic compares a Nothing string as if it were empty. A Nothing
                                ' vvalor therefore matches none of these four cases and paints
                                ' nothing.
                                imag1.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' The first Case that matches ends the Select, so at most one of
                                ' these four assignments runs per call. Trace: vvalor "1" sets
                                ' btnop2op on imag1 and the "2" and "3" tests are skipped.
                                imag1.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Assigning btnop3op replaces whatever imag1 showed before. That
                                ' includes a disabled image left by an earlier call, if
                                ' reactivo(0) has stopped being "X" since then.
                                imag1.Image = My.Resources.Resources.btnop3op
                            ' "3" is the highest option accepted. Any other vvalor, such as "4" or
                            ' an empty string, assigns nothing. The image already in the control
                            ' stays as it was and is not cleared.
                            Case = "3"
                                ' Image is a control property, so WinForms requires it to be set
                                ' on the thread that created the form. This method therefore
                                ' belongs on the form's UI thread and not on a worker thread.
                                imag1.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 1
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' Second slot: gr 1 paints imag2. The rule is the same as for imag1. Only the
                    ' target control differs between blocks, so a change to the rule has to be
                    ' repeated in all 31 of them.
                    Case Is = "X"
                        ' Trace: gr 1 with reactivo(1) "X" paints imag2 disabled, whatever vvalor
                        ' holds. Every other picture box keeps its image, because a call reaches
                        ' only the one slot that gr selects.
                        imag2.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 1, reactivo(1) anything but "X", vvalor "0" gives
                                ' imag2 btnop1op. A later call for the same slot with vvalor "3"
                                ' swaps it to btnop4op, so the last accepted value wins.
                                imag2.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag2.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag2.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Repeating the call with gr 1 and vvalor "3" only reassigns the
                                ' same btnop4op to imag2, so calling more than once for one answer
                                ' leaves the picture as it was.
                                imag2.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 2
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 2 paints imag3.
                    Case Is = "X"
                        ' Trace: gr 2, reactivo(2) "X", vvalor "" gives imag3 btn_inhabil. In Case
                        ' Else an empty vvalor would paint nothing, but here the "X" test decides
                        ' first, so the slot is still repainted.
                        imag3.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag3.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag3.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 2, reactivo(2) "B", vvalor "2" gives imag3 btnop3op.
                                ' Apart from the "X" test, the content of reactivo(gr) plays no
                                ' part, so "A", "B" and "" all behave the same here.
                                imag3.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag3.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 3
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 3 paints imag4.
                    Case Is = "X"
                        ' Trace: gr 3 with reactivo(3) "X" gives imag4 btn_inhabil. gr is read
                        ' only while the call runs, so changing gr afterwards neither moves nor
                        ' undoes this image.
                        imag4.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag4.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag4.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag4.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' btnop4op and the other image properties are generated from the
                                ' entry names in the project's resources. Renaming or removing an
                                ' entry stops every line that uses it from compiling, in all 31
                                ' blocks at once.
                                imag4.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 4
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 4 paints imag5.
                    Case Is = "X"
                        ' The outer Select has already chosen this block, so reactivo(gr) here
                        ' always reads index 4. Trace: reactivo(4) "X" gives imag5 btn_inhabil.
                        imag5.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 4, reactivo(4) "N", vvalor "0" gives imag5 btnop1op.
                                ' The resource number is always vvalor plus one.
                                imag5.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag5.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag5.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag5.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 5
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 5 paints imag6.
                    Case Is = "X"
                        ' Trace: gr 5, reactivo(5) "X", vvalor "1" gives imag6 btn_inhabil, not
                        ' btnop2op.
                        imag6.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag6.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 5, reactivo(5) "", vvalor "1" gives imag6 btnop2op.
                                ' Only the content of reactivo(5) separates this result from the
                                ' disabled image in the trace above.
                                imag6.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag6.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag6.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 6
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 6 paints imag7.
                    Case Is = "X"
                        ' Trace: gr 6 with reactivo(6) "X" disables imag7. Each slot is chosen by
                        ' its own written-out case, so repainting every question means setting gr
                        ' to each value from 0 to 30 and calling once per value.
                        imag7.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag7.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag7.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 6, reactivo(6) "A", vvalor "2" gives imag7 btnop3op.
                                imag7.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag7.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 7
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 7 paints imag8.
                    Case Is = "X"
                        ' Trace: gr 7 with reactivo(7) "X" paints imag8 with the same btn_inhabil
                        ' resource that every other slot uses for this case.
                        imag8.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag8.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 7, reactivo(7) "", vvalor "1" gives imag8 btnop2op.
                                imag8.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag8.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag8.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 8
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 8 paints imag9.
                    Case Is = "X"
                        ' Trace: gr 8 with reactivo(8) "X" disables imag9. A lowercase "x" in
                        ' reactivo(8) would instead let vvalor choose an option image, under
                        ' binary comparison.
                        imag9.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag9.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag9.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag9.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Trace: gr 8, reactivo(8) "C", vvalor "3" gives imag9 btnop4op.
                                imag9.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 9
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 9 paints imag10. From here on, the control number has two digits while gr
                    ' still runs one below it.
                    Case Is = "X"
                        ' Trace: gr 9 with reactivo(9) "X" gives imag10 btn_inhabil. Any
                        ' search-and-replace by control number has to shift by one, so a pattern
                        ' for imag1 must not also catch imag10 to imag19.
                        imag10.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag10.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 9, reactivo(9) "", vvalor "1" gives imag10 btnop2op.
                                imag10.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag10.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag10.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 10
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 10 paints imag11.
                    Case Is = "X"
                        ' Trace: gr 10 with reactivo(10) "X" disables imag11, whatever vvalor
                        ' holds.
                        imag11.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag11.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag11.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 10, reactivo(10) "B", vvalor "2" gives imag11
                                ' btnop3op.
                                imag11.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag11.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 11
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 11 paints imag12.
                    Case Is = "X"
                        ' Trace: gr 11 with reactivo(11) "X" paints imag12 disabled. Other slots
                        ' keep whatever they showed.
                        imag12.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 11, reactivo(11) "", vvalor "0" gives imag12 btnop1op.
                                imag12.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag12.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag12.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag12.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 12
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 12 paints imag13.
                    Case Is = "X"
                        ' Trace: gr 12 with reactivo(12) "X" disables imag13.
                        imag13.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag13.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag13.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag13.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Trace: gr 12, reactivo(12) "D", vvalor "3" gives imag13
                                ' btnop4op, the last of the four option images.
                                imag13.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 13
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 13 paints imag14.
                    Case Is = "X"
                        ' Trace: gr 13 with reactivo(13) "X" gives imag14 btn_inhabil.
                        imag14.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag14.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 13, reactivo(13) "", vvalor "1" gives imag14 btnop2op.
                                imag14.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag14.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag14.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 14
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 14 paints imag15.
                    Case Is = "X"
                        ' Trace: gr 14 with reactivo(14) "X" disables imag15. This is the middle
                        ' slot of the 31.
                        imag15.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag15.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag15.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 14, reactivo(14) "A", vvalor "2" gives imag15
                                ' btnop3op.
                                imag15.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag15.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 15
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 15 paints imag16.
                    Case Is = "X"
                        ' Trace: gr 15 with reactivo(15) "X" gives imag16 btn_inhabil.
                        imag16.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 15, reactivo(15) "", vvalor "0" gives imag16 btnop1op.
                                imag16.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag16.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag16.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag16.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 16
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 16 paints imag17.
                    Case Is = "X"
                        ' Trace: gr 16 with reactivo(16) "X" disables imag17, even when vvalor is
                        ' Nothing.
                        imag17.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag17.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag17.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag17.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Trace: gr 16, reactivo(16) "B", vvalor "3" gives imag17
                                ' btnop4op.
                                imag17.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 17
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 17 paints imag18.
                    Case Is = "X"
                        ' Trace: gr 17 with reactivo(17) "X" gives imag18 btn_inhabil.
                        imag18.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag18.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 17, reactivo(17) "", vvalor "1" gives imag18 btnop2op.
                                imag18.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag18.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag18.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 18
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 18 paints imag19.
                    Case Is = "X"
                        ' Trace: gr 18 with reactivo(18) "X" disables imag19.
                        imag19.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag19.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag19.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 18, reactivo(18) "C", vvalor "2" gives imag19
                                ' btnop3op.
                                imag19.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag19.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 19
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 19 paints imag20.
                    Case Is = "X"
                        ' Trace: gr 19 with reactivo(19) "X" gives imag20 btn_inhabil.
                        imag20.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 19, reactivo(19) "", vvalor "0" gives imag20 btnop1op.
                                imag20.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag20.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag20.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag20.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 20
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 20 paints imag21.
                    Case Is = "X"
                        ' Trace: gr 20 with reactivo(20) "X" disables imag21.
                        imag21.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag21.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag21.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag21.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Trace: gr 20, reactivo(20) "A", vvalor "3" gives imag21
                                ' btnop4op.
                                imag21.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 21
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 21 paints imag22.
                    Case Is = "X"
                        ' Trace: gr 21 with reactivo(21) "X" gives imag22 btn_inhabil.
                        imag22.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag22.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 21, reactivo(21) "", vvalor "1" gives imag22 btnop2op.
                                imag22.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag22.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag22.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 22
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 22 paints imag23.
                    Case Is = "X"
                        ' Trace: gr 22 with reactivo(22) "X" disables imag23.
                        imag23.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag23.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag23.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 22, reactivo(22) "D", vvalor "2" gives imag23
                                ' btnop3op.
                                imag23.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag23.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 23
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 23 paints imag24.
                    Case Is = "X"
                        ' Trace: gr 23 with reactivo(23) "X" gives imag24 btn_inhabil.
                        imag24.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 23, reactivo(23) "", vvalor "0" gives imag24 btnop1op.
                                imag24.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag24.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag24.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag24.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 24
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 24 paints imag25.
                    Case Is = "X"
                        ' Trace: gr 24 with reactivo(24) "X" disables imag25.
                        imag25.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag25.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag25.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag25.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Trace: gr 24, reactivo(24) "B", vvalor "3" gives imag25
                                ' btnop4op.
                                imag25.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 25
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 25 paints imag26.
                    Case Is = "X"
                        ' Trace: gr 25 with reactivo(25) "X" gives imag26 btn_inhabil.
                        imag26.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag26.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 25, reactivo(25) "", vvalor "1" gives imag26 btnop2op.
                                imag26.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag26.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag26.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 26
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 26 paints imag27.
                    Case Is = "X"
                        ' Trace: gr 26 with reactivo(26) "X" disables imag27.
                        imag27.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag27.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag27.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 26, reactivo(26) "C", vvalor "2" gives imag27
                                ' btnop3op.
                                imag27.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag27.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 27
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 27 paints imag28.
                    Case Is = "X"
                        ' Trace: gr 27 with reactivo(27) "X" gives imag28 btn_inhabil.
                        imag28.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 27, reactivo(27) "", vvalor "0" gives imag28 btnop1op.
                                imag28.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag28.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag28.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag28.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 28
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 28 paints imag29.
                    Case Is = "X"
                        ' Trace: gr 28 with reactivo(28) "X" disables imag29.
                        imag29.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag29.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                imag29.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag29.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                ' Trace: gr 28, reactivo(28) "A", vvalor "3" gives imag29
                                ' btnop4op.
                                imag29.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 29
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' gr 29 paints imag30.
                    Case Is = "X"
                        ' Trace: gr 29 with reactivo(29) "X" gives imag30 btn_inhabil.
                        imag30.Image = My.Resources.Resources.btn_inhabil
                    Case Else
                        Select Case vvalor
                            Case = "0"
                                imag30.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 29, reactivo(29) "", vvalor "1" gives imag30 btnop2op.
                                imag30.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                imag30.Image = My.Resources.Resources.btnop3op
                            Case = "3"
                                imag30.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------
            Case 30
                '---------------------------------------------
                Select Case reactivo(gr)
                    ' Last slot: gr 30 paints imag31. A 32nd question needs its own case here and
                    ' its own picture box. Until then, gr 31 is silently ignored by the outer
                    ' Select.
                    Case Is = "X"
                        ' Trace: gr 30 with reactivo(30) "X" gives imag31 btn_inhabil, whatever
                        ' vvalor is.
                        imag31.Image = My.Resources.Resources.btn_inhabil
                    ' As in every block, a slot marked "X" is only repainted with the disabled
                    ' image. Calling this again with a different vvalor will not show an option
                    ' for that slot.
                    Case Else
                        ' Reaching this line means reactivo(30) was not exactly "X". From here
                        ' only vvalor decides the image, and it is matched against the same four
                        ' strings as in every earlier block.
                        Select Case vvalor
                            Case = "0"
                                ' Trace: gr 30, reactivo(30) "", vvalor "0" gives imag31 btnop1op.
                                imag31.Image = My.Resources.Resources.btnop1op
                            Case = "1"
                                ' Trace: gr 30, reactivo(30) "B", vvalor "1" gives imag31
                                ' btnop2op.
                                imag31.Image = My.Resources.Resources.btnop2op
                            Case = "2"
                                ' Trace: gr 30, reactivo(30) "C", vvalor "2" gives imag31
                                ' btnop3op.
                                imag31.Image = My.Resources.Resources.btnop3op
                            ' As in the other blocks, an unmatched vvalor leaves imag31 showing
                            ' whatever it showed before.
                            Case = "3"
                                ' Trace: gr 30 and vvalor "3" give imag31 btnop4op. After this the
                                ' inner Select, then the block, then the outer Select end, so the
                                ' method returns with exactly one control changed.
                                imag31.Image = My.Resources.Resources.btnop4op
                        End Select
                End Select
                '-----------------------------------------------

        End Select

    End Sub

End Class
