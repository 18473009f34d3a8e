Imports System.Data.OleDb
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class Form14
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows one blank indicator per test item for the loaded student. The count depends on the
    ''' level in datos(7) and, for primary and secondary, on the grade in datos(5). The indicators
    ''' turned on are always a run starting at imag1: preschool 11; primary grades 1-2 10, 3-4 26,
    ''' 5-6 25; secondary grades 1-2 21, grade 3 20. A level other than these three, or a grade not
    ''' listed for its level, leaves every indicator hidden, because there is no Else branch.
    ''' </summary>
    Sub Inicia_panel_reactivos()
        ' Every indicator is hidden first because each branch below only turns indicators on and
        ' never off. Without this reset, a student with fewer items would still show the extra
        ' indicators left over from the previous student. For example, loading a primary grade 3
        ' student (26 shown) and then a preschool student (11 shown) would leave imag12 to imag26
        ' visible.
        imag1.Visible = False
        ' The reset runs through imag31, although no branch below turns on more than imag26, so
        ' imag27 to imag31 stay hidden after every call of this method. The level is read only
        ' after the reset, so an unrecognised level ends with a fully hidden panel rather than
        ' with the previous student's indicators.
        imag2.Visible = False
        imag3.Visible = False
        imag4.Visible = False
        imag5.Visible = False
        imag6.Visible = False
        imag7.Visible = False
        imag8.Visible = False
        imag9.Visible = False
        imag10.Visible = False
        imag11.Visible = False
        imag12.Visible = False
        imag13.Visible = False
        imag14.Visible = False
        imag15.Visible = False
        imag16.Visible = False
        imag17.Visible = False
        imag18.Visible = False
        imag19.Visible = False
        imag20.Visible = False
        imag21.Visible = False
        imag22.Visible = False
        imag23.Visible = False
        imag24.Visible = False
        imag25.Visible = False
        imag26.Visible = False
        imag27.Visible = False
        imag28.Visible = False
        imag29.Visible = False
        imag30.Visible = False
        ' After this line every indicator is hidden, and none has had its image changed yet;
        ' images are assigned only inside the branch that matches.
        imag31.Visible = False

        ' The level is compared with the literals "PREESCOLAR", "PRIMARIA" and "SECUNDARIA". A
        ' value with a different spelling or extra characters matches none of them and leaves the
        ' panel empty.
        Dim datonivel = datos(7)


        ' The level and grade are read from datos at the moment of the call, so the panel reflects
        ' whatever values datos holds then. If datos still held the previous student's values, the
        ' panel would be sized for that student.
        If datonivel = "PREESCOLAR" Then
            ' Preschool shows the run imag1 to imag11. Indicators imag12 and up were hidden by the
            ' reset and are not touched here, so their images keep whatever was last assigned to
            ' them.
            imag1.Visible = True
            imag2.Visible = True
            imag3.Visible = True
            imag4.Visible = True
            imag5.Visible = True
            imag6.Visible = True
            imag7.Visible = True
            imag8.Visible = True
            imag9.Visible = True
            imag10.Visible = True
            ' imag11 is the last indicator shown for preschool; it is also the one that primary
            ' grades 1-2 leave hidden.
            imag11.Visible = True
            ' The image is set again on every call, not only at design time. Each shown indicator
            ' therefore starts as btn_inhabil whatever it displayed before this call.
            imag1.Image = My.Resources.btn_inhabil
            ' Only the eleven visible indicators get the btn_inhabil image. If a later call shows
            ' more of them, for example for a primary grade 3 student after this preschool one,
            ' that branch assigns btn_inhabil to its own run of 26. No stale image from an earlier
            ' student reaches a newly shown indicator.
            imag2.Image = My.Resources.btn_inhabil
            imag3.Image = My.Resources.btn_inhabil
            imag4.Image = My.Resources.btn_inhabil
            imag5.Image = My.Resources.btn_inhabil
            imag6.Image = My.Resources.btn_inhabil
            imag7.Image = My.Resources.btn_inhabil
            imag8.Image = My.Resources.btn_inhabil
            imag9.Image = My.Resources.btn_inhabil
            imag10.Image = My.Resources.btn_inhabil
            imag11.Image = My.Resources.btn_inhabil
        ElseIf datonivel = "PRIMARIA" Then
            ' The grade is read only inside the primary and secondary branches, so preschool never
            ' depends on datos(5).
            Dim datoGrado = datos(5)
            ' Grades are compared as the text "1" to "6", so the value in datos(5) must match one
            ' of these digits. An unlisted grade such as "7" leaves all indicators hidden.
            If datoGrado = "1" Or datoGrado = "2" Then
                ' Grades 1 and 2 share one layout of 10 items, imag1 to imag10, one fewer than
                ' preschool, so imag11 stays hidden from the reset.
                imag1.Visible = True
                imag2.Visible = True
                imag3.Visible = True
                imag4.Visible = True
                imag5.Visible = True
                imag6.Visible = True
                imag7.Visible = True
                imag8.Visible = True
                imag9.Visible = True
                imag10.Visible = True
                ' The visibility block and the image block both finish before the method returns,
                ' so swapping their order inside a branch would not change the final state of the
                ' panel.
                imag1.Image = My.Resources.btn_inhabil
                imag2.Image = My.Resources.btn_inhabil
                imag3.Image = My.Resources.btn_inhabil
                imag4.Image = My.Resources.btn_inhabil
                imag5.Image = My.Resources.btn_inhabil
                imag6.Image = My.Resources.btn_inhabil
                imag7.Image = My.Resources.btn_inhabil
                imag8.Image = My.Resources.btn_inhabil
                imag9.Image = My.Resources.btn_inhabil
                imag10.Image = My.Resources.btn_inhabil
            ElseIf datoGrado = "3" Or datoGrado = "4" Then
                ' Reached for grade "3" or "4". VB's Or evaluates both comparisons, which does not
                ' affect the result here because string equality has no side effects. This branch
                ' has the largest run, 26, and is the only one that makes imag22 to imag26
                ' visible.
                imag1.Visible = True
                imag2.Visible = True
                imag3.Visible = True
                imag4.Visible = True
                imag5.Visible = True
                imag6.Visible = True
                imag7.Visible = True
                imag8.Visible = True
                imag9.Visible = True
                imag10.Visible = True
                imag11.Visible = True
                imag12.Visible = True
                imag13.Visible = True
                imag14.Visible = True
                imag15.Visible = True
                imag16.Visible = True
                imag17.Visible = True
                imag18.Visible = True
                imag19.Visible = True
                imag20.Visible = True
                imag21.Visible = True
                imag22.Visible = True
                imag23.Visible = True
                imag24.Visible = True
                imag25.Visible = True
                imag26.Visible = True
                ' Tracing a grade 4 student after a preschool one: the reset hides imag1 to
                ' imag31, the block above shows imag1 to imag26, and these lines set all 26 to
                ' btn_inhabil. As a result, imag12 to imag26 appear with the same image as imag1
                ' to imag11.
                imag1.Image = My.Resources.btn_inhabil
                imag2.Image = My.Resources.btn_inhabil
                imag3.Image = My.Resources.btn_inhabil
                imag4.Image = My.Resources.btn_inhabil
                imag5.Image = My.Resources.btn_inhabil
                imag6.Image = My.Resources.btn_inhabil
                imag7.Image = My.Resources.btn_inhabil
                imag8.Image = My.Resources.btn_inhabil
                imag9.Image = My.Resources.btn_inhabil
                imag10.Image = My.Resources.btn_inhabil
                imag11.Image = My.Resources.btn_inhabil
                imag12.Image = My.Resources.btn_inhabil
                imag13.Image = My.Resources.btn_inhabil
                imag14.Image = My.Resources.btn_inhabil
                imag15.Image = My.Resources.btn_inhabil
                imag16.Image = My.Resources.btn_inhabil
                imag17.Image = My.Resources.btn_inhabil
                imag18.Image = My.Resources.btn_inhabil
                imag19.Image = My.Resources.btn_inhabil
                imag20.Image = My.Resources.btn_inhabil
                imag21.Image = My.Resources.btn_inhabil
                imag22.Image = My.Resources.btn_inhabil
                imag23.Image = My.Resources.btn_inhabil
                imag24.Image = My.Resources.btn_inhabil
                imag25.Image = My.Resources.btn_inhabil
                imag26.Image = My.Resources.btn_inhabil
            ElseIf datoGrado = "5" Or datoGrado = "6" Then
                ' Grades 5 and 6 show 25 items, one fewer than grades 3-4. Moving from a grade 3
                ' student to a grade 5 student therefore leaves imag26 hidden by the reset.
                imag1.Visible = True
                imag2.Visible = True
                imag3.Visible = True
                imag4.Visible = True
                imag5.Visible = True
                imag6.Visible = True
                imag7.Visible = True
                imag8.Visible = True
                imag9.Visible = True
                imag10.Visible = True
                imag11.Visible = True
                imag12.Visible = True
                imag13.Visible = True
                imag14.Visible = True
                imag15.Visible = True
                imag16.Visible = True
                imag17.Visible = True
                imag18.Visible = True
                imag19.Visible = True
                imag20.Visible = True
                imag21.Visible = True
                imag22.Visible = True
                imag23.Visible = True
                imag24.Visible = True
                imag25.Visible = True
                ' Keep this image run the same length as the visibility run above. If one list
                ' grows without the other, a shown indicator would keep an image from an earlier
                ' call.
                imag1.Image = My.Resources.btn_inhabil
                imag2.Image = My.Resources.btn_inhabil
                imag3.Image = My.Resources.btn_inhabil
                imag4.Image = My.Resources.btn_inhabil
                imag5.Image = My.Resources.btn_inhabil
                imag6.Image = My.Resources.btn_inhabil
                imag7.Image = My.Resources.btn_inhabil
                imag8.Image = My.Resources.btn_inhabil
                imag9.Image = My.Resources.btn_inhabil
                imag10.Image = My.Resources.btn_inhabil
                imag11.Image = My.Resources.btn_inhabil
                imag12.Image = My.Resources.btn_inhabil
                imag13.Image = My.Resources.btn_inhabil
                imag14.Image = My.Resources.btn_inhabil
                imag15.Image = My.Resources.btn_inhabil
                imag16.Image = My.Resources.btn_inhabil
                imag17.Image = My.Resources.btn_inhabil
                imag18.Image = My.Resources.btn_inhabil
                imag19.Image = My.Resources.btn_inhabil
                imag20.Image = My.Resources.btn_inhabil
                imag21.Image = My.Resources.btn_inhabil
                imag22.Image = My.Resources.btn_inhabil
                imag23.Image = My.Resources.btn_inhabil
                imag24.Image = My.Resources.btn_inhabil
                imag25.Image = My.Resources.btn_inhabil
            End If

        ElseIf datonivel = "SECUNDARIA" Then
            ' This datoGrado is a separate local from the one in the primary branch. Each is
            ' scoped to its own ElseIf block, so the repeated name does not clash.
            Dim datoGrado = datos(5)
            ' Secondary grades 1-2 share 21 items.
            If datoGrado = "1" Or datoGrado = "2" Then
                ' Grades 1-2 show imag1 to imag21 here, and imag22 and above stay hidden from the
                ' reset.
                imag1.Visible = True
                imag2.Visible = True
                imag3.Visible = True
                imag4.Visible = True
                imag5.Visible = True
                imag6.Visible = True
                imag7.Visible = True
                imag8.Visible = True
                imag9.Visible = True
                imag10.Visible = True
                imag11.Visible = True
                imag12.Visible = True
                imag13.Visible = True
                imag14.Visible = True
                imag15.Visible = True
                imag16.Visible = True
                imag17.Visible = True
                imag18.Visible = True
                imag19.Visible = True
                imag20.Visible = True
                imag21.Visible = True
                ' The 21 images match the 21 visible indicators one for one, which keeps every
                ' shown indicator starting as btn_inhabil.
                imag1.Image = My.Resources.btn_inhabil
                imag2.Image = My.Resources.btn_inhabil
                imag3.Image = My.Resources.btn_inhabil
                imag4.Image = My.Resources.btn_inhabil
                imag5.Image = My.Resources.btn_inhabil
                imag6.Image = My.Resources.btn_inhabil
                imag7.Image = My.Resources.btn_inhabil
                imag8.Image = My.Resources.btn_inhabil
                imag9.Image = My.Resources.btn_inhabil
                imag10.Image = My.Resources.btn_inhabil
                imag11.Image = My.Resources.btn_inhabil
                imag12.Image = My.Resources.btn_inhabil
                imag13.Image = My.Resources.btn_inhabil
                imag14.Image = My.Resources.btn_inhabil
                imag15.Image = My.Resources.btn_inhabil
                imag16.Image = My.Resources.btn_inhabil
                imag17.Image = My.Resources.btn_inhabil
                imag18.Image = My.Resources.btn_inhabil
                imag19.Image = My.Resources.btn_inhabil
                imag20.Image = My.Resources.btn_inhabil
                imag21.Image = My.Resources.btn_inhabil
            ElseIf datoGrado = "3" Then
                ' Only "3" is accepted here, unlike the primary branch, which pairs its grades. A
                ' secondary grade of "4", "5" or "6" matches neither test and leaves the panel
                ' fully hidden.
                imag1.Visible = True
                ' Grade 3 shows 20 items, one fewer than grades 1-2, so imag21 stays hidden.
                imag2.Visible = True
                imag3.Visible = True
                imag4.Visible = True
                imag5.Visible = True
                imag6.Visible = True
                imag7.Visible = True
                imag8.Visible = True
                imag9.Visible = True
                imag10.Visible = True
                imag11.Visible = True
                imag12.Visible = True
                imag13.Visible = True
                imag14.Visible = True
                imag15.Visible = True
                imag16.Visible = True
                imag17.Visible = True
                imag18.Visible = True
                imag19.Visible = True
                imag20.Visible = True
                ' This is the last image block. After it, the panel holds exactly the run for the
                ' student's level and grade, with every other indicator hidden.
                imag1.Image = My.Resources.btn_inhabil
                imag2.Image = My.Resources.btn_inhabil
                imag3.Image = My.Resources.btn_inhabil
                imag4.Image = My.Resources.btn_inhabil
                imag5.Image = My.Resources.btn_inhabil
                imag6.Image = My.Resources.btn_inhabil
                imag7.Image = My.Resources.btn_inhabil
                imag8.Image = My.Resources.btn_inhabil
                imag9.Image = My.Resources.btn_inhabil
                imag10.Image = My.Resources.btn_inhabil
                imag11.Image = My.Resources.btn_inhabil
                imag12.Image = My.Resources.btn_inhabil
                imag13.Image = My.Resources.btn_inhabil
                imag14.Image = My.Resources.btn_inhabil
                imag15.Image = My.Resources.btn_inhabil
                imag16.Image = My.Resources.btn_inhabil
                imag17.Image = My.Resources.btn_inhabil
                imag18.Image = My.Resources.btn_inhabil
                imag19.Image = My.Resources.btn_inhabil
                imag20.Image = My.Resources.btn_inhabil
            End If

        End If

    End Sub
End Class
