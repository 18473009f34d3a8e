Imports ADODB
Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the answer images for question panels 0 through tr. Each index i drives control
    ''' imag(i+1). A panel shows either the disabled image or one of the four option images, picked
    ''' from the text code stored in reactivo(i). Panels outside 0..tr are not touched, so they keep
    ''' whatever image they already had.
    ''' </summary>
    Sub Actualiza_respuestas()
        ' Code that marks a question as blocked. It is compared with "=" against every reactivo
        ' entry, so it must match the stored code exactly, character for character.
        Dim inh As String = "X"
        ' Declared outside the loop because it serves as both the loop counter and the Select Case
        ' subject. The initial zero is replaced by the For start value, and Visual Basic reads the
        ' bound tr once when the loop starts, so a change to tr during the loop does not change
        ' the number of passes.
        Dim i As Integer = 0

        ' The upper bound is inclusive, so the loop runs tr + 1 times. For example, tr = 30
        ' refreshes all thirty-one panels, while tr = 9 refreshes imag1..imag10 and leaves
        ' imag11..imag31 unchanged. A negative tr skips the loop, and no image changes.
        For i = 0 To tr
            ' Only indices 0..30 have a Case. If tr goes above 30, the extra passes match no Case
            ' and do nothing, and reactivo is not read for them. Adding a panel therefore needs
            ' both a new Case and a new imagN control.
            Select Case i

                ' Index 0 feeds imag1. Every later Case keeps the same offset of one between index
                ' and control number.
                Case 0
                    ' The code is read into a local once per pass, so every comparison below tests
                    ' the same value. This local is scoped to this Case alone, and each Case
                    ' declares its own.
                    Dim r1 As String = reactivo(i)
                    ' The blocked check comes first. Because the codes are distinct strings, the
                    ' order of the tests does not change the result.
                    If r1 = inh Then
                        ' The disabled image replaces any option image this panel held. A question
                        ' that was answered and is later marked blocked shows only the disabled
                        ' image after the next call.
                        imag1.Image = My.Resources.btn_inhabil
                    ElseIf r1 = "0" Then
                        ' Answer codes are zero-based and the image names are one-based. Code "0"
                        ' shows the first option image and "3" shows the fourth. For example,
                        ' reactivo(4) = "2" sets imag5 to btnop3op.
                        imag1.Image = My.Resources.btnop1op
                    ElseIf r1 = "1" Then
                        ' For example, reactivo(0) = "1" fails the "X" and "0" tests, reaches this
                        ' branch, and imag1 shows btnop2op.
                        imag1.Image = My.Resources.btnop2op
                    ElseIf r1 = "2" Then
                        ' Because r1 is a String, each test compares text, not numbers. A stored
                        ' "02" or "2.0" fails every branch, and imag1 keeps its old image.
                        imag1.Image = My.Resources.btnop3op
                    ElseIf r1 = "3" Then
                        ' This chain has no Else. Any value other than "X" or "0".."3" leaves the
                        ' previous image in place rather than clearing it. That includes Nothing,
                        ' an empty string, "4" and padded text such as " 1".
                        imag1.Image = My.Resources.btnop4op
                    End If
                ' Index 1 feeds imag2. The mapping and the fall-through rule are the same as for
                ' index 0.
                Case 1
                    ' Inside Case 1 the counter i is 1, so this reads reactivo(1). In general,
                    ' reactivo must accept every index from 0 up to the smaller of tr and 30.
                    Dim r2 As String = reactivo(i)
                    ' For example, reactivo(1) = "X" sets imag2 to the disabled image, even if an
                    ' earlier call had shown an option image there.
                    If r2 = inh Then
                        imag2.Image = My.Resources.btn_inhabil
                    ElseIf r2 = "0" Then
                        ' The ElseIf chain stops at the first match, so imag2 receives at most one
                        ' Image assignment per call.
                        imag2.Image = My.Resources.btnop1op
                    ElseIf r2 = "1" Then
                        imag2.Image = My.Resources.btnop2op
                    ElseIf r2 = "2" Then
                        imag2.Image = My.Resources.btnop3op
                    ElseIf r2 = "3" Then
                        ' "3" is the highest answer code any Case recognises, so every panel has
                        ' exactly four answer images to choose from.
                        imag2.Image = My.Resources.btnop4op
                    End If
                ' Each Case value is a distinct constant, so a pass matches at most one Case and
                ' writes at most one control.
                Case 2
                    Dim r3 As String = reactivo(i)
                    If r3 = inh Then
                        ' Each read of a My.Resources image property creates a new Image object.
                        ' Every refresh therefore assigns a fresh bitmap to the panel instead of
                        ' reusing the instance it already shows.
                        imag3.Image = My.Resources.btn_inhabil
                    ElseIf r3 = "0" Then
                        imag3.Image = My.Resources.btnop1op
                    ElseIf r3 = "1" Then
                        imag3.Image = My.Resources.btnop2op
                    ElseIf r3 = "2" Then
                        imag3.Image = My.Resources.btnop3op
                    ElseIf r3 = "3" Then
                        imag3.Image = My.Resources.btnop4op
                    End If
                ' Index 3 feeds imag4. Each Case repeats the same five-way test. A change to the
                ' codes or images must be made in all thirty-one Cases to keep the panels
                ' consistent.
                Case 3
                    ' With tr = 3 this is the last read of the call: imag4 is refreshed, and imag5
                    ' onward keep their images.
                    Dim r4 As String = reactivo(i)
                    If r4 = inh Then
                        imag4.Image = My.Resources.btn_inhabil
                    ElseIf r4 = "0" Then
                        imag4.Image = My.Resources.btnop1op
                    ElseIf r4 = "1" Then
                        imag4.Image = My.Resources.btnop2op
                    ElseIf r4 = "2" Then
                        imag4.Image = My.Resources.btnop3op
                    ElseIf r4 = "3" Then
                        imag4.Image = My.Resources.btnop4op
                    End If

                ' Passes run in ascending index order. Each Case writes only its own control, so
                ' the final images would be the same in any order.
                Case 4
                    Dim r5 As String = reactivo(i)
                    If r5 = inh Then
                        ' A blocked entry at index 4 wins over nothing else, because one string
                        ' can match only one of the five codes.
                        imag5.Image = My.Resources.btn_inhabil
                    ElseIf r5 = "0" Then
                        imag5.Image = My.Resources.btnop1op
                    ElseIf r5 = "1" Then
                        imag5.Image = My.Resources.btnop2op
                    ElseIf r5 = "2" Then
                        imag5.Image = My.Resources.btnop3op
                    ElseIf r5 = "3" Then
                        imag5.Image = My.Resources.btnop4op
                    End If

                ' In Visual Basic, Nothing compares equal to an empty string. None of the five
                ' codes is empty, so both values fall through here and leave imag6 unchanged.
                Case 5
                    Dim r6 As String = reactivo(i)
                    If r6 = inh Then
                        imag6.Image = My.Resources.btn_inhabil
                    ElseIf r6 = "0" Then
                        imag6.Image = My.Resources.btnop1op
                    ElseIf r6 = "1" Then
                        imag6.Image = My.Resources.btnop2op
                    ElseIf r6 = "2" Then
                        imag6.Image = My.Resources.btnop3op
                    ElseIf r6 = "3" Then
                        imag6.Image = My.Resources.btnop4op
                    End If

                Case 6
                    ' For example, reactivo(6) = "3" fails the first four tests and sets imag7 to
                    ' btnop4op at the last one.
                    Dim r7 As String = reactivo(i)
                    If r7 = inh Then
                        imag7.Image = My.Resources.btn_inhabil
                    ElseIf r7 = "0" Then
                        imag7.Image = My.Resources.btnop1op
                    ElseIf r7 = "1" Then
                        imag7.Image = My.Resources.btnop2op
                    ElseIf r7 = "2" Then
                        imag7.Image = My.Resources.btnop3op
                    ElseIf r7 = "3" Then
                        imag7.Image = My.Resources.btnop4op
                    End If

                ' With tr = 7 this Case runs on the final pass, so imag8 is the last panel
                ' refreshed in that call.
                Case 7
                    Dim r8 As String = reactivo(i)
                    If r8 = inh Then
                        imag8.Image = My.Resources.btn_inhabil
                    ElseIf r8 = "0" Then
                        imag8.Image = My.Resources.btnop1op
                    ElseIf r8 = "1" Then
                        imag8.Image = My.Resources.btnop2op
                    ElseIf r8 = "2" Then
                        imag8.Image = My.Resources.btnop3op
                    ElseIf r8 = "3" Then
                        imag8.Image = My.Resources.btnop4op
                    End If

                Case 8
                    ' This local is declared inside Case 8, so its name can differ from the locals
                    ' in the other Cases without clashing. The value it holds is still reactivo at
                    ' the current index.
                    Dim r9 As String = reactivo(i)
                    If r9 = inh Then
                        imag9.Image = My.Resources.btn_inhabil
                    ElseIf r9 = "0" Then
                        imag9.Image = My.Resources.btnop1op
                    ElseIf r9 = "1" Then
                        imag9.Image = My.Resources.btnop2op
                    ElseIf r9 = "2" Then
                        imag9.Image = My.Resources.btnop3op
                    ElseIf r9 = "3" Then
                        imag9.Image = My.Resources.btnop4op
                    End If


                ' Index 9 feeds imag10. From here on, the control number has two digits, but the
                ' offset of one still holds.
                Case 9
                    ' For example, reactivo(9) = "0" gives imag10 the first option image,
                    ' btnop1op.
                    Dim r10 As String = reactivo(i)
                    If r10 = inh Then
                        imag10.Image = My.Resources.btn_inhabil
                    ElseIf r10 = "0" Then
                        imag10.Image = My.Resources.btnop1op
                    ElseIf r10 = "1" Then
                        imag10.Image = My.Resources.btnop2op
                    ElseIf r10 = "2" Then
                        imag10.Image = My.Resources.btnop3op
                    ElseIf r10 = "3" Then
                        imag10.Image = My.Resources.btnop4op
                    End If

                ' With tr = 10 the loop makes eleven passes and refreshes imag1 through imag11.
                ' This Case is the last one to run.
                Case 10
                    Dim r11 As String = reactivo(i)
                    If r11 = inh Then
                        imag11.Image = My.Resources.btn_inhabil
                    ElseIf r11 = "0" Then
                        imag11.Image = My.Resources.btnop1op
                    ElseIf r11 = "1" Then
                        imag11.Image = My.Resources.btnop2op
                    ElseIf r11 = "2" Then
                        imag11.Image = My.Resources.btnop3op
                    ElseIf r11 = "3" Then
                        imag11.Image = My.Resources.btnop4op
                    End If



                Case 11
                    ' The value is read even if it matches none of the codes, so every index up to
                    ' min(tr, 30) must be readable, not just the ones with valid codes.
                    Dim r12 As String = reactivo(i)
                    If r12 = inh Then
                        imag12.Image = My.Resources.btn_inhabil
                    ElseIf r12 = "0" Then
                        imag12.Image = My.Resources.btnop1op
                    ElseIf r12 = "1" Then
                        imag12.Image = My.Resources.btnop2op
                    ElseIf r12 = "2" Then
                        imag12.Image = My.Resources.btnop3op
                    ElseIf r12 = "3" Then
                        imag12.Image = My.Resources.btnop4op
                    End If

                Case 12
                    ' For example, reactivo(12) = "2" fails the "X", "0" and "1" tests and sets
                    ' imag13 to btnop3op.
                    Dim r13 As String = reactivo(i)
                    If r13 = inh Then
                        imag13.Image = My.Resources.btn_inhabil
                    ElseIf r13 = "0" Then
                        imag13.Image = My.Resources.btnop1op
                    ElseIf r13 = "1" Then
                        imag13.Image = My.Resources.btnop2op
                    ElseIf r13 = "2" Then
                        imag13.Image = My.Resources.btnop3op
                    ElseIf r13 = "3" Then
                        imag13.Image = My.Resources.btnop4op
                    End If



                Case 13
                    ' The image is assigned even when the panel already shows the same option, so
                    ' a repeated call with unchanged codes still sets every refreshed control
                    ' again.
                    Dim r14 As String = reactivo(i)
                    If r14 = inh Then
                        imag14.Image = My.Resources.btn_inhabil
                    ElseIf r14 = "0" Then
                        imag14.Image = My.Resources.btnop1op
                    ElseIf r14 = "1" Then
                        imag14.Image = My.Resources.btnop2op
                    ElseIf r14 = "2" Then
                        imag14.Image = My.Resources.btnop3op
                    ElseIf r14 = "3" Then
                        imag14.Image = My.Resources.btnop4op
                    End If

                Case 14
                    ' For example, reactivo(14) = "4" matches no branch, and imag15 keeps whatever
                    ' image it had before the call.
                    Dim r15 As String = reactivo(i)
                    If r15 = inh Then
                        imag15.Image = My.Resources.btn_inhabil
                    ElseIf r15 = "0" Then
                        imag15.Image = My.Resources.btnop1op
                    ElseIf r15 = "1" Then
                        imag15.Image = My.Resources.btnop2op
                    ElseIf r15 = "2" Then
                        imag15.Image = My.Resources.btnop3op
                    ElseIf r15 = "3" Then
                        imag15.Image = My.Resources.btnop4op
                    End If

                ' Index 15 feeds imag16, with the same rules as the other Cases.
                Case 15

                    ' This is read only when tr is at least 15. With a smaller tr, imag16 is left
                    ' exactly as it was.
                    Dim r16 As String = reactivo(i)
                    If r16 = inh Then
                        imag16.Image = My.Resources.btn_inhabil
                    ElseIf r16 = "0" Then
                        imag16.Image = My.Resources.btnop1op
                    ElseIf r16 = "1" Then
                        imag16.Image = My.Resources.btnop2op
                    ElseIf r16 = "2" Then
                        imag16.Image = My.Resources.btnop3op
                    ElseIf r16 = "3" Then
                        imag16.Image = My.Resources.btnop4op
                    End If

                Case 16
                    ' For example, reactivo(16) = "1" sets imag17 to btnop2op, the second option
                    ' image.
                    Dim r17 As String = reactivo(i)
                    If r17 = inh Then
                        imag17.Image = My.Resources.btn_inhabil
                    ElseIf r17 = "0" Then
                        imag17.Image = My.Resources.btnop1op
                    ElseIf r17 = "1" Then
                        imag17.Image = My.Resources.btnop2op
                    ElseIf r17 = "2" Then
                        imag17.Image = My.Resources.btnop3op
                    ElseIf r17 = "3" Then
                        imag17.Image = My.Resources.btnop4op
                    End If

                Case 17
                    ' Surrounding spaces are not trimmed before the comparison, so "X " with a
                    ' trailing space neither blocks imag18 nor selects an answer.
                    Dim r18 As String = reactivo(i)
                    If r18 = inh Then
                        imag18.Image = My.Resources.btn_inhabil
                    ElseIf r18 = "0" Then
                        imag18.Image = My.Resources.btnop1op
                    ElseIf r18 = "1" Then
                        imag18.Image = My.Resources.btnop2op
                    ElseIf r18 = "2" Then
                        imag18.Image = My.Resources.btnop3op
                    ElseIf r18 = "3" Then
                        imag18.Image = My.Resources.btnop4op
                    End If

                Case 18
                    ' For example, reactivo(18) = "X" sets imag19 to the disabled image whatever
                    ' answer image it showed before.
                    Dim r19 As String = reactivo(i)
                    If r19 = inh Then
                        imag19.Image = My.Resources.btn_inhabil
                    ElseIf r19 = "0" Then
                        imag19.Image = My.Resources.btnop1op
                    ElseIf r19 = "1" Then
                        imag19.Image = My.Resources.btnop2op
                    ElseIf r19 = "2" Then
                        imag19.Image = My.Resources.btnop3op
                    ElseIf r19 = "3" Then
                        imag19.Image = My.Resources.btnop4op
                    End If


                Case 19
                    ' imag20 is refreshed only when tr is 19 or more. For example, tr = 19 makes
                    ' twenty passes, and this Case runs on the last one.
                    Dim r20 As String = reactivo(i)
                    If r20 = inh Then
                        imag20.Image = My.Resources.btn_inhabil
                    ElseIf r20 = "0" Then
                        imag20.Image = My.Resources.btnop1op
                    ElseIf r20 = "1" Then
                        imag20.Image = My.Resources.btnop2op
                    ElseIf r20 = "2" Then
                        imag20.Image = My.Resources.btnop3op
                    ElseIf r20 = "3" Then
                        imag20.Image = My.Resources.btnop4op
                    End If


                Case 20
                    ' Worked trace: with tr = 25 and reactivo(20) = "1", this pass sets imag21 to
                    ' btnop2op. imag27 through imag31 are not touched in that call.
                    Dim r21 As String = reactivo(i)
                    If r21 = inh Then
                        imag21.Image = My.Resources.btn_inhabil
                    ElseIf r21 = "0" Then
                        imag21.Image = My.Resources.btnop1op
                    ElseIf r21 = "1" Then
                        imag21.Image = My.Resources.btnop2op
                    ElseIf r21 = "2" Then
                        imag21.Image = My.Resources.btnop3op
                    ElseIf r21 = "3" Then
                        imag21.Image = My.Resources.btnop4op
                    End If

                Case 21
                    ' For example, reactivo(21) = "0" sets imag22 to btnop1op, because answer
                    ' codes start at zero and image names start at one.
                    Dim r22 As String = reactivo(i)
                    If r22 = inh Then
                        imag22.Image = My.Resources.btn_inhabil
                    ElseIf r22 = "0" Then
                        imag22.Image = My.Resources.btnop1op
                    ElseIf r22 = "1" Then
                        imag22.Image = My.Resources.btnop2op
                    ElseIf r22 = "2" Then
                        imag22.Image = My.Resources.btnop3op
                    ElseIf r22 = "3" Then
                        imag22.Image = My.Resources.btnop4op
                    End If


                Case 22
                    ' The code is copied into a String local once, so every ElseIf below tests
                    ' that single value instead of reading reactivo again.
                    Dim r23 As String = reactivo(i)
                    If r23 = inh Then
                        imag23.Image = My.Resources.btn_inhabil
                    ElseIf r23 = "0" Then
                        imag23.Image = My.Resources.btnop1op
                    ElseIf r23 = "1" Then
                        imag23.Image = My.Resources.btnop2op
                    ElseIf r23 = "2" Then
                        imag23.Image = My.Resources.btnop3op
                    ElseIf r23 = "3" Then
                        imag23.Image = My.Resources.btnop4op
                    End If

                Case 23
                    ' For example, reactivo(23) = "3" sets imag24 to btnop4op, the last of the
                    ' four option images.
                    Dim r24 As String = reactivo(i)
                    If r24 = inh Then
                        imag24.Image = My.Resources.btn_inhabil
                    ElseIf r24 = "0" Then
                        imag24.Image = My.Resources.btnop1op
                    ElseIf r24 = "1" Then
                        imag24.Image = My.Resources.btnop2op
                    ElseIf r24 = "2" Then
                        imag24.Image = My.Resources.btnop3op
                    ElseIf r24 = "3" Then
                        imag24.Image = My.Resources.btnop4op
                    End If

                ' Index 24 feeds imag25, with the same rules as the other Cases.
                Case 24

                    ' This is read only when tr is at least 24. For example, tr = 24 makes this
                    ' the final pass and the last panel refreshed is imag25.
                    Dim r25 As String = reactivo(i)
                    If r25 = inh Then
                        imag25.Image = My.Resources.btn_inhabil
                    ElseIf r25 = "0" Then
                        imag25.Image = My.Resources.btnop1op
                    ElseIf r25 = "1" Then
                        imag25.Image = My.Resources.btnop2op
                    ElseIf r25 = "2" Then
                        imag25.Image = My.Resources.btnop3op
                    ElseIf r25 = "3" Then
                        imag25.Image = My.Resources.btnop4op
                    End If

                Case 25
                    ' For example, reactivo(25) = "2" sets imag26 to btnop3op.
                    Dim r26 As String = reactivo(i)
                    If r26 = inh Then
                        imag26.Image = My.Resources.btn_inhabil
                    ElseIf r26 = "0" Then
                        imag26.Image = My.Resources.btnop1op
                    ElseIf r26 = "1" Then
                        imag26.Image = My.Resources.btnop2op
                    ElseIf r26 = "2" Then
                        imag26.Image = My.Resources.btnop3op
                    ElseIf r26 = "3" Then
                        imag26.Image = My.Resources.btnop4op
                    End If


                Case 26
                    ' If this entry is blocked, imag27 shows the disabled image, and that image
                    ' stays until a later call finds one of the answer codes here.
                    Dim r27 As String = reactivo(i)
                    If r27 = inh Then
                        imag27.Image = My.Resources.btn_inhabil
                    ElseIf r27 = "0" Then
                        imag27.Image = My.Resources.btnop1op
                    ElseIf r27 = "1" Then
                        imag27.Image = My.Resources.btnop2op
                    ElseIf r27 = "2" Then
                        imag27.Image = My.Resources.btnop3op
                    ElseIf r27 = "3" Then
                        imag27.Image = My.Resources.btnop4op
                    End If


                Case 27
                    ' For example, reactivo(27) = "0" sets imag28 to btnop1op on pass 27.
                    Dim r28 As String = reactivo(i)
                    If r28 = inh Then
                        imag28.Image = My.Resources.btn_inhabil
                    ElseIf r28 = "0" Then
                        imag28.Image = My.Resources.btnop1op
                    ElseIf r28 = "1" Then
                        imag28.Image = My.Resources.btnop2op
                    ElseIf r28 = "2" Then
                        imag28.Image = My.Resources.btnop3op
                    ElseIf r28 = "3" Then
                        imag28.Image = My.Resources.btnop4op
                    End If

                Case 28
                    ' With tr = 28, this is the last Case to run. imag30 and imag31 keep their
                    ' previous images.
                    Dim r29 As String = reactivo(i)
                    If r29 = inh Then
                        imag29.Image = My.Resources.btn_inhabil
                    ElseIf r29 = "0" Then
                        imag29.Image = My.Resources.btnop1op
                    ElseIf r29 = "1" Then
                        imag29.Image = My.Resources.btnop2op
                    ElseIf r29 = "2" Then
                        imag29.Image = My.Resources.btnop3op
                    ElseIf r29 = "3" Then
                        imag29.Image = My.Resources.btnop4op
                    End If

                Case 29
                    ' For example, reactivo(29) = "1" sets imag30 to btnop2op.
                    Dim r30 As String = reactivo(i)
                    If r30 = inh Then
                        imag30.Image = My.Resources.btn_inhabil
                    ElseIf r30 = "0" Then
                        imag30.Image = My.Resources.btnop1op
                    ElseIf r30 = "1" Then
                        imag30.Image = My.Resources.btnop2op
                    ElseIf r30 = "2" Then
                        imag30.Image = My.Resources.btnop3op
                    ElseIf r30 = "3" Then
                        imag30.Image = My.Resources.btnop4op
                    End If

                ' Index 30 is the highest handled index and feeds imag31, the last panel. Any
                ' reactivo entry past index 30 is never shown.
                Case 30
                    ' With tr = 40 the loop still makes 41 passes. This read on pass 30 is the
                    ' last use of reactivo, and passes 31 to 40 only evaluate the Select.
                    Dim r31 As String = reactivo(i)
                    If r31 = inh Then
                        imag31.Image = My.Resources.btn_inhabil
                    ElseIf r31 = "0" Then
                        imag31.Image = My.Resources.btnop1op
                    ElseIf r31 = "1" Then
                        imag31.Image = My.Resources.btnop2op
                    ElseIf r31 = "2" Then
                        imag31.Image = My.Resources.btnop3op
                    ElseIf r31 = "3" Then
                        ' This is the last assignment the method can make. With tr = 30 and every
                        ' entry holding a valid code, all thirty-one panels end the call with an
                        ' image chosen from the current codes.
                        imag31.Image = My.Resources.btnop4op
                    End If
            End Select
        Next
    End Sub


End Class
