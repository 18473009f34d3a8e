' Repaints a single answer indicator on Form14 to match the stored response for the current item.
' Pinta_Incisos_Guia first calls Actualiza_respuestas. It then reads the shared index gr to choose
' one of thirty-one picture controls, imag1 through imag31, and reads reactivo(gr) to choose which
' of five embedded images to show there. Only the control for the current gr is touched, so a
' caller that wants every indicator refreshed has to step gr over the range and call the method
' once per value. The form's fields gr and reactivo are the shared state linking this method to
' the rest of the class.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Font
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports ADODB


Partial Public Class Form14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the Image of at most one imagN control, where N is gr + 1, from the code held in
    ''' reactivo(gr). Nothing is returned, and the only visible effect beyond the call to
    ''' Actualiza_respuestas is that one Image assignment. Controls for other indices keep whatever
    ''' image they showed before, so indicators elsewhere on the form change only when gr is moved
    ''' to them and this method runs again.
    ''' </summary>
    Sub Pinta_Incisos_Guia()
        ' Runs before gr and reactivo are read, so whatever Actualiza_respuestas changes in either
        ' of them decides the image chosen below. Moving this call after the Select would paint
        ' from the values as they stood before that update.
        Actualiza_respuestas()
        ' gr is a zero-based index while the controls are numbered from one, so each branch writes
        ' to the control one higher than its case value: gr = 0 paints imag1, gr = 12 paints
        ' imag13 and gr = 30 paints imag31. A value below 0 or above 30 matches no case, so the
        ' method then does nothing beyond the earlier call, and reactivo is not indexed at all.
        Select Case gr
            Case 0

                ' reactivo(gr) is compared against the five string codes X, 0, 1, 2 and 3. There
                ' is no Case Else, so any other value leaves imag1 showing its previous image
                ' rather than clearing it. The same five codes and the same resource choice repeat
                ' in every branch below, with only the target control changing.
                Select Case reactivo(gr)

                    ' The code X selects btn_inhhabil_sh instead of a numbered image, the one
                    ' branch whose resource is not named after the code itself.
                    Case "X"

                        imag1.Image = My.Resources.btn_inhhabil_sh

                    ' Each digit code maps to the resource carrying the same digit in its name,
                    ' here 0 to btn_0_sh.
                    Case "0"

                        imag1.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag1.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag1.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag1.Image = My.Resources.btn_3_sh

                End Select

            ' Second indicator: gr = 1 reads reactivo(1) and writes imag2, keeping the offset of
            ' one between index and control number.
            Case 1

                Select Case reactivo(gr)

                    Case "X"

                        imag2.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag2.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag2.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag2.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag2.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 2 paints imag3. The code table is identical in every branch, so adding a new
            ' response code means adding a Case to this inner Select and to each of the other
            ' thirty inner Selects as well.
            Case 2

                Select Case reactivo(gr)

                    Case "X"

                        imag3.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag3.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag3.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag3.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag3.Image = My.Resources.btn_3_sh

                End Select

            ' With gr = 3, a stored code of 2 would put btn_2_sh into imag4.
            Case 3

                Select Case reactivo(gr)

                    Case "X"

                        imag4.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag4.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag4.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag4.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag4.Image = My.Resources.btn_3_sh

                End Select

            Case 4

                Select Case reactivo(gr)

                    Case "X"

                        imag5.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag5.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag5.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag5.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag5.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 5 targets imag6. Because reactivo is read only inside a matching branch, the
            ' array is indexed here only with values from 0 to 30.
            Case 5

                Select Case reactivo(gr)

                    Case "X"

                        imag6.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag6.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag6.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag6.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag6.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 6 targets imag7. A code of 3 here would show btn_3_sh, the highest numbered
            ' image any branch uses.
            Case 6

                Select Case reactivo(gr)

                    Case "X"

                        imag7.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag7.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag7.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag7.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag7.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 7 targets imag8. The outer case values are distinct integers, so at most one
            ' branch runs per call.
            Case 7

                Select Case reactivo(gr)

                    Case "X"

                        imag8.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag8.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag8.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag8.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag8.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 8 writes imag9. The control reference is fixed in each branch, so renaming or
            ' removing an imagN control on the form requires editing the matching branch here.
            Case 8

                Select Case reactivo(gr)

                    Case "X"

                        imag9.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag9.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag9.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag9.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag9.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 9 is the first index whose control number has two digits, imag10.
            Case 9

                Select Case reactivo(gr)

                    Case "X"

                        imag10.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag10.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag10.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag10.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag10.Image = My.Resources.btn_3_sh

                End Select

            Case 10

                Select Case reactivo(gr)

                    Case "X"

                        imag11.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag11.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag11.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag11.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag11.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 11 paints imag12. The choice of control depends only on gr, never on the stored
            ' code.
            Case 11

                Select Case reactivo(gr)

                    Case "X"

                        imag12.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag12.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag12.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag12.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag12.Image = My.Resources.btn_3_sh

                End Select

            Case 12

                Select Case reactivo(gr)

                    Case "X"

                        imag13.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag13.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag13.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag13.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag13.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 13 paints imag14. If reactivo(13) were 1, that control would receive btn_1_sh.
            Case 13

                Select Case reactivo(gr)

                    Case "X"

                        imag14.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag14.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag14.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag14.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag14.Image = My.Resources.btn_3_sh

                End Select

            Case 14

                Select Case reactivo(gr)

                    Case "X"

                        imag15.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag15.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag15.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag15.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag15.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 15 writes imag16. As in every branch, the image already on the control is
            ' simply replaced, with no check whether it already shows the same resource.
            Case 15

                Select Case reactivo(gr)

                    Case "X"

                        imag16.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag16.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag16.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag16.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag16.Image = My.Resources.btn_3_sh

                End Select

            Case 16

                Select Case reactivo(gr)

                    Case "X"

                        imag17.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag17.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag17.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag17.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag17.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 17 writes imag18, and indices 17 to 30 follow the same pattern without
            ' exception.
            Case 17

                Select Case reactivo(gr)

                    Case "X"

                        imag18.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag18.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag18.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag18.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag18.Image = My.Resources.btn_3_sh

                End Select

            Case 18

                Select Case reactivo(gr)

                    Case "X"

                        imag19.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag19.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag19.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag19.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag19.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 19 writes imag20. The image set here persists until this method runs again with
            ' gr = 19.
            Case 19

                Select Case reactivo(gr)

                    Case "X"

                        imag20.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag20.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag20.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag20.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag20.Image = My.Resources.btn_3_sh

                End Select

            Case 20

                Select Case reactivo(gr)

                    Case "X"

                        imag21.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag21.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag21.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag21.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag21.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 21 writes imag22. A code for this index outside X and 0 to 3 leaves imag22
            ' unchanged.
            Case 21

                Select Case reactivo(gr)

                    Case "X"

                        imag22.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag22.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag22.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag22.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag22.Image = My.Resources.btn_3_sh

                End Select

            Case 22

                Select Case reactivo(gr)

                    Case "X"

                        imag23.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag23.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag23.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag23.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag23.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 23 writes imag24.
            Case 23

                Select Case reactivo(gr)

                    Case "X"

                        imag24.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag24.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag24.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag24.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag24.Image = My.Resources.btn_3_sh

                End Select

            Case 24

                Select Case reactivo(gr)

                    Case "X"

                        imag25.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag25.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag25.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag25.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag25.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 25 writes imag26. A code of X would show btn_inhhabil_sh there.
            Case 25

                Select Case reactivo(gr)

                    Case "X"

                        imag26.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag26.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag26.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag26.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag26.Image = My.Resources.btn_3_sh

                End Select

            Case 26

                Select Case reactivo(gr)

                    Case "X"

                        imag27.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag27.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag27.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag27.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag27.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 27 writes imag28.
            Case 27

                Select Case reactivo(gr)

                    Case "X"

                        imag28.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag28.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag28.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag28.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag28.Image = My.Resources.btn_3_sh

                End Select

            Case 28

                Select Case reactivo(gr)

                    Case "X"

                        imag29.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag29.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag29.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag29.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag29.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 29 writes imag30.
            Case 29

                Select Case reactivo(gr)

                    Case "X"

                        imag30.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag30.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag30.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag30.Image = My.Resources.btn_2_sh

                    Case "3"

                        imag30.Image = My.Resources.btn_3_sh

                End Select

            ' gr = 30 is the last handled index and writes imag31. Raising the number of
            ' indicators would need another Case here and a new imag32 control, since any value
            ' above 30 currently matches nothing and has no effect.
            Case 30

                Select Case reactivo(gr)

                    Case "X"

                        imag31.Image = My.Resources.btn_inhhabil_sh

                    Case "0"

                        imag31.Image = My.Resources.btn_0_sh

                    Case "1"

                        imag31.Image = My.Resources.btn_1_sh

                    Case "2"

                        imag31.Image = My.Resources.btn_2_sh

                    ' A 3 stored at reactivo(30) puts btn_3_sh into imag31, the final assignment
                    ' reachable in this method.
                    Case "3"

                        imag31.Image = My.Resources.btn_3_sh

                End Select

        End Select
    End Sub


End Class
