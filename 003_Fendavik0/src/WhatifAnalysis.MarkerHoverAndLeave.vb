Imports System.Data.SqlServerCe
Imports Fendavik._0.MainFrm
Imports ComponenetFactory.Krypton.Toolkit
Imports System.Data.Sql
Imports System.Threading.Thread
Imports System.Windows.Forms

Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Each hover handler is tied to its PictureBoxN by the Handles clause alone and ignores
    ''' sender. The number passed to FacilityMapping and the CheckBox it shows are fixed in the
    ''' body, so all three must share the same suffix. If a Handles clause is moved to another
    ''' picture box without also changing the body, that box will show a different facility's
    ''' details and checkbox.
    ''' </summary>
    Private Sub CheckBox10_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.MouseHover
        ' MouseHover is raised only after the pointer has rested inside the picture box for the
        ' system hover time, not when it first enters. A quick pass across an icon therefore never
        ' loads details. After one hover, the event does not fire again until the pointer leaves
        ' and comes back.
        FacilityMapping(10)
        ' The details are loaded before the checkbox is shown. If FacilityMapping throws, this
        ' line is never reached and the checkbox stays hidden for that visit. Only Visible changes
        ' here; whether the box is checked is left as it was.
        CheckBox10.Visible = True

    End Sub

    ''' <summary>
    ''' The method name starts with CheckBox11, yet the Handles clause subscribes it to
    ''' PictureBox11.MouseHover. The picture box raises the event, and the checkbox is only the
    ''' control the body changes.
    ''' </summary>
    Private Sub CheckBox11_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseHover
        ' Passing 11 here must match PictureBox11 and CheckBox11. The number is handed over as it
        ' is, without being turned into a zero-based or contiguous index.
        FacilityMapping(11)
        ' Setting Visible to True on a box that is already showing changes nothing. On a hover
        ' that finds CheckBox11 visible, only the FacilityMapping call above has any effect.
        CheckBox11.Visible = True

    End Sub

    ''' <summary>
    ''' Nothing in these handlers keeps the result of an earlier call. Each hover over PictureBox12
    ''' calls FacilityMapping(12) again, even if the same icon was hovered a moment before.
    ''' </summary>
    Private Sub CheckBox12_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.MouseHover
        ' Mouse events are raised on the thread that owns the control, so the control does not
        ' repaint or react to the pointer until FacilityMapping(12) returns. A slow call delays
        ' CheckBox12 appearing by the same time.
        FacilityMapping(12)
        CheckBox12.Visible = True

    End Sub

    ''' <summary>
    ''' Sender is never read here. Adding another picture box to this Handles clause would make that
    ''' box call FacilityMapping(13) and show CheckBox13, rather than load its own facility and show
    ''' its own box.
    ''' </summary>
    Private Sub CheckBox13_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseHover
        FacilityMapping(13)
        ' CheckBox13 becomes visible only after FacilityMapping(13) has returned, so anything that
        ' call sets up is already in place when the user first sees the box.
        CheckBox13.Visible = True

    End Sub
    ''' <summary>
    ''' Hovering PictureBox14 runs this method alone: FacilityMapping receives 14 and CheckBox14 is
    ''' shown. CheckBox15 stays as it was until PictureBox15 raises its own MouseHover.
    ''' </summary>
    Private Sub CheckBox14_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseHover
        FacilityMapping(14)
        ' A hidden checkbox cannot be clicked. A user can toggle CheckBox14 with the pointer only
        ' between this line and the run of the PictureBox14 leave handler.
        CheckBox14.Visible = True

    End Sub
    ''' <summary>
    ''' If a second method also listed PictureBox15.MouseHover in its Handles clause, both would run
    ''' on one hover and FacilityMapping(15) would be called twice. Keeping one handler per event
    ''' keeps it to one call per hover.
    ''' </summary>
    Private Sub CheckBox15_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseHover
        ' The literal 15 is the only link between this icon and the facility it loads. Renumbering
        ' the picture box in the designer means editing this argument and the checkbox name by
        ' hand.
        FacilityMapping(15)
        CheckBox15.Visible = True

    End Sub
    ''' <summary>
    ''' Handles is bound at compile time to the WithEvents field PictureBox16. The event is hooked
    ''' when that field is assigned, and the subscription moves to any new control later assigned to
    ''' the same field.
    ''' </summary>
    Private Sub CheckBox16_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseHover
        FacilityMapping(16)
        ' Changing Visible from False to True raises CheckBox16.VisibleChanged, so any handler of
        ' that event runs inside this assignment, before this method returns.
        CheckBox16.Visible = True

    End Sub
    ''' <summary>
    ''' A disabled or hidden PictureBox17 does not receive pointer input. While it is in that state,
    ''' hovering its area never reaches this method and FacilityMapping(17) is not called.
    ''' </summary>
    Private Sub CheckBox17_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseHover
        ' Within the first range each hover handler passes exactly its own suffix. Here
        ' PictureBox17 gives 17, so the values 10 through 60 each reach FacilityMapping from one
        ' icon.
        FacilityMapping(17)
        CheckBox17.Visible = True

    End Sub
    ''' <summary>
    ''' MouseHover supplies a plain EventArgs with no pointer position. The handler cannot tell
    ''' where on PictureBox18 the pointer rests, and it treats the whole icon alike.
    ''' </summary>
    Private Sub CheckBox18_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseHover
        ' Nothing here catches an exception from FacilityMapping(18). It leaves this handler and
        ' goes on to whatever the application does with unhandled exceptions on the UI thread.
        FacilityMapping(18)
        CheckBox18.Visible = True

    End Sub
    ''' <summary>
    ''' The method is Private, so it is reached only through the PictureBox19 event wiring. Code
    ''' outside this class cannot call it to show CheckBox19.
    ''' </summary>
    Private Sub CheckBox19_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.MouseHover
        FacilityMapping(19)
        ' Two visits to PictureBox19 with a leave in between show CheckBox19 twice and hide it
        ' once. Each showing follows its own FacilityMapping(19) call.
        CheckBox19.Visible = True

    End Sub
    ''' <summary>
    ''' The method name is for the reader only. The event it serves is PictureBox20.MouseHover, as
    ''' named in the Handles clause.
    ''' </summary>
    Private Sub CheckBox20_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.MouseHover
        ' The number 20 is passed as written. FacilityMapping gets no indication of which range it
        ' came from other than the value itself.
        FacilityMapping(20)
        CheckBox20.Visible = True

    End Sub
    ''' <summary>
    ''' The hover handlers are listed in ascending order only for reading. Event wiring does not
    ''' depend on where a method sits in the class.
    ''' </summary>
    Private Sub CheckBox21_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseHover
        FacilityMapping(21)
        ' If CheckBox21 is still visible because its leave handler has not run yet, this
        ' assignment leaves it showing without any flicker.
        CheckBox21.Visible = True

    End Sub
    ''' <summary>
    ''' CheckBox22 is named directly as a field. Renaming it in the designer without editing this
    ''' line stops this method from compiling.
    ''' </summary>
    Private Sub CheckBox22_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.MouseHover
        FacilityMapping(22)
        CheckBox22.Visible = True

    End Sub
    ''' <summary>
    ''' Example: the pointer rests on PictureBox23, so FacilityMapping(23) runs and CheckBox23 is
    ''' shown. When the pointer moves off, the PictureBox23 leave handler hides it again.
    ''' </summary>
    Private Sub CheckBox23_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.MouseHover
        FacilityMapping(23)
        CheckBox23.Visible = True

    End Sub
    ''' <summary>
    ''' As the hover for PictureBox24, this method is the only place that passes 24 to
    ''' FacilityMapping. Removing it leaves that icon with no hover effect at all.
    ''' </summary>
    Private Sub CheckBox24_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.MouseHover
        FacilityMapping(24)
        CheckBox24.Visible = True

    End Sub
    ''' <summary>
    ''' The pair PictureBox25 and CheckBox25 must keep the same suffix in the Handles clause, the
    ''' argument and the assignment. A mismatch in any one of the three still compiles.
    ''' </summary>
    Private Sub CheckBox25_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.MouseHover
        FacilityMapping(25)
        ' No other checkbox is hidden before CheckBox25 is shown. Several boxes can therefore be
        ' visible at once if their leave handlers have not run yet.
        CheckBox25.Visible = True

    End Sub
    ''' <summary>
    ''' Once MouseHover has fired for PictureBox26, it is not raised again until the pointer leaves
    ''' and re-enters. FacilityMapping(26) is therefore called at most once per visit.
    ''' </summary>
    Private Sub CheckBox26_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox26.MouseHover
        FacilityMapping(26)
        CheckBox26.Visible = True

    End Sub
    ''' <summary>
    ''' The argument is an integer literal and is the whole input FacilityMapping receives. Neither
    ''' sender nor e is passed on.
    ''' </summary>
    Private Sub CheckBox27_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox27.MouseHover
        FacilityMapping(27)
        CheckBox27.Visible = True

    End Sub
    ''' <summary>
    ''' If CheckBox28 is placed over PictureBox28, showing it puts a control under the pointer. The
    ''' leave handler for PictureBox28 then governs how long the box stays up.
    ''' </summary>
    Private Sub CheckBox28_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.MouseHover
        FacilityMapping(28)
        ' Visible is the only property touched. Location, Text and the checkbox's other settings
        ' keep whatever the designer or other code gave them.
        CheckBox28.Visible = True

    End Sub
    ''' <summary>
    ''' Hovering PictureBox29 never calls FacilityMapping(28) or FacilityMapping(30). Neighbouring
    ''' icons each pass only their own number.
    ''' </summary>
    Private Sub CheckBox29_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.MouseHover
        FacilityMapping(29)
        CheckBox29.Visible = True

    End Sub
    ''' <summary>
    ''' The value 30 lies inside the first range of 10 to 60 that these hover handlers cover. It is
    ''' passed unchanged, not scaled or offset.
    ''' </summary>
    Private Sub CheckBox30_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.MouseHover
        FacilityMapping(30)
        CheckBox30.Visible = True

    End Sub
    ''' <summary>
    ''' All the hover handlers share one signature, (Object, EventArgs). The compiler checks that
    ''' signature against the MouseHover event named in each Handles clause.
    ''' </summary>
    Private Sub CheckBox31_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox31.MouseHover
        FacilityMapping(31)
        CheckBox31.Visible = True

    End Sub
    ''' <summary>
    ''' A maintainer adding a new icon in this range copies this shape: a Handles clause on the new
    ''' picture box, the same number in the call, and the same number in the checkbox name.
    ''' </summary>
    Private Sub CheckBox32_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.MouseHover
        FacilityMapping(32)
        CheckBox32.Visible = True

    End Sub
    ''' <summary>
    ''' FacilityMapping(33) runs before any visible change. If it shows a message box or other modal
    ''' window, CheckBox33 appears only after that window closes.
    ''' </summary>
    Private Sub CheckBox33_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox33.MouseHover
        FacilityMapping(33)
        CheckBox33.Visible = True

    End Sub
    ''' <summary>
    ''' The pointer must stay within the hover rectangle for the system hover time before this runs.
    ''' Small pointer movements inside PictureBox34 do not restart the event once it has fired.
    ''' </summary>
    Private Sub CheckBox34_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox34.MouseHover
        FacilityMapping(34)
        CheckBox34.Visible = True

    End Sub
    ''' <summary>
    ''' Hover handlers in this range do not check any flag or mode first. Every qualifying hover
    ''' over PictureBox35 both loads facility 35 and shows its box.
    ''' </summary>
    Private Sub CheckBox35_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.MouseHover
        FacilityMapping(35)
        CheckBox35.Visible = True

    End Sub
    ''' <summary>
    ''' The value 36 is the same number used in both control names. FacilityMapping can thus be
    ''' traced to the icon by reading the suffix alone.
    ''' </summary>
    Private Sub CheckBox36_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox36.MouseHover
        FacilityMapping(36)
        CheckBox36.Visible = True

    End Sub
    ''' <summary>
    ''' Because the method reads no fields of its own, its effect is the same on every hover. It
    ''' makes one call with 37, then one assignment.
    ''' </summary>
    Private Sub CheckBox37_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox37.MouseHover
        FacilityMapping(37)
        CheckBox37.Visible = True

    End Sub
    ''' <summary>
    ''' CheckBox38 stays visible until PictureBox38 raises MouseLeave. No timer or other event in
    ''' these handlers hides it sooner.
    ''' </summary>
    Private Sub CheckBox38_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.MouseHover
        FacilityMapping(38)
        CheckBox38.Visible = True

    End Sub
    ''' <summary>
    ''' Two icons cannot both raise MouseHover for one pointer position unless they overlap. Where
    ''' they do overlap, only the control under the pointer raises the event.
    ''' </summary>
    Private Sub CheckBox39_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox39.MouseHover
        FacilityMapping(39)
        CheckBox39.Visible = True

    End Sub
    ''' <summary>
    ''' Example of the fixed pairing: PictureBox40 gives 40, and CheckBox40 is the box shown. The
    ''' same suffix appears in the leave handler that hides it.
    ''' </summary>
    Private Sub CheckBox40_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox40.MouseHover
        FacilityMapping(40)
        CheckBox40.Visible = True

    End Sub
    ''' <summary>
    ''' If FacilityMapping(41) changes which icons are shown or enabled, this handler still goes on
    ''' to set CheckBox41 visible afterwards, as nothing re-checks state in between.
    ''' </summary>
    Private Sub CheckBox41_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox41.MouseHover
        FacilityMapping(41)
        CheckBox41.Visible = True

    End Sub
    ''' <summary>
    ''' Handles clauses are fixed at compile time. Replacing PictureBox42 at run time with a new
    ''' control assigned to the same WithEvents field keeps this handler wired to the new control.
    ''' </summary>
    Private Sub CheckBox42_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox42.MouseHover
        FacilityMapping(42)
        CheckBox42.Visible = True

    End Sub
    ''' <summary>
    ''' The handler does not return a value. Its only results are the call to FacilityMapping(43)
    ''' and the change to CheckBox43.Visible.
    ''' </summary>
    Private Sub CheckBox43_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.MouseHover
        FacilityMapping(43)
        CheckBox43.Visible = True

    End Sub
    ''' <summary>
    ''' Each hover handler has its own method body rather than a shared routine. A change to this
    ''' pattern has to be made in every handler, not just one.
    ''' </summary>
    Private Sub CheckBox44_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox44.MouseHover
        FacilityMapping(44)
        CheckBox44.Visible = True

    End Sub
    ''' <summary>
    ''' The numbers in these bodies are never computed. A run such as 44, 45, 46 stays contiguous
    ''' only because each literal was typed in order.
    ''' </summary>
    Private Sub CheckBox45_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox45.MouseHover
        FacilityMapping(45)
        CheckBox45.Visible = True

    End Sub
    ''' <summary>
    ''' When the pointer passes from PictureBox45 straight to PictureBox46, this method runs only
    ''' after the hover delay on PictureBox46. FacilityMapping(45) is not repeated.
    ''' </summary>
    Private Sub CheckBox46_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox46.MouseHover
        FacilityMapping(46)
        CheckBox46.Visible = True

    End Sub
    ''' <summary>
    ''' The argument for PictureBox47 is 47. FacilityMapping receives it at the moment the hover
    ''' fires, not when the pointer first enters.
    ''' </summary>
    Private Sub CheckBox47_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox47.MouseHover
        FacilityMapping(47)
        CheckBox47.Visible = True

    End Sub
    ''' <summary>
    ''' Showing CheckBox48 changes only what is visible. It does not give the box focus, so keyboard
    ''' input stays with whichever control already had it.
    ''' </summary>
    Private Sub CheckBox48_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox48.MouseHover
        FacilityMapping(48)
        CheckBox48.Visible = True

    End Sub
    ''' <summary>
    ''' As a handler in the first range, this one passes 49, which is below the second range's
    ''' starting value of 200. The two ranges cannot produce the same argument.
    ''' </summary>
    Private Sub CheckBox49_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox49.MouseHover
        FacilityMapping(49)
        CheckBox49.Visible = True

    End Sub
    ''' <summary>
    ''' Any handler added for PictureBox50.VisibleChanged or similar events would run in addition to
    ''' this one, because Handles clauses add subscriptions rather than replace them.
    ''' </summary>
    Private Sub CheckBox50_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox50.MouseHover
        FacilityMapping(50)
        CheckBox50.Visible = True

    End Sub
    ''' <summary>
    ''' If CheckBox51 is not a child of a visible container, setting Visible here has no effect on
    ''' screen even though the property reads True.
    ''' </summary>
    Private Sub CheckBox51_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox51.MouseHover
        FacilityMapping(51)
        CheckBox51.Visible = True

    End Sub
    ''' <summary>
    ''' The method is driven purely by the PictureBox52 event. Moving the icon on the map in the
    ''' designer does not change which facility number it sends.
    ''' </summary>
    Private Sub CheckBox52_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox52.MouseHover
        FacilityMapping(52)
        CheckBox52.Visible = True

    End Sub
    ''' <summary>
    ''' FacilityMapping(53) and the assignment run one after the other within one event. No other
    ''' hover or leave handler in this class can run between them.
    ''' </summary>
    Private Sub CheckBox53_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox53.MouseHover
        FacilityMapping(53)
        CheckBox53.Visible = True

    End Sub
    ''' <summary>
    ''' Example: a hover over PictureBox54 yields FacilityMapping(54), then CheckBox54.Visible
    ''' becomes True. PictureBox55 and CheckBox55 are untouched.
    ''' </summary>
    Private Sub CheckBox54_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox54.MouseHover
        FacilityMapping(54)
        CheckBox54.Visible = True

    End Sub
    ''' <summary>
    ''' Like the other hover handlers, this one relies on the designer having created PictureBox55
    ''' and CheckBox55. Both fields must be assigned before any event can reach this method.
    ''' </summary>
    Private Sub CheckBox55_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox55.MouseHover
        FacilityMapping(55)
        CheckBox55.Visible = True

    End Sub
    ''' <summary>
    ''' The value 56 passed here must match the number used for this facility wherever
    ''' FacilityMapping maps numbers to details.
    ''' </summary>
    Private Sub CheckBox56_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox56.MouseHover
        FacilityMapping(56)
        CheckBox56.Visible = True

    End Sub
    ''' <summary>
    ''' A second hover over PictureBox57 in the same visit is not raised. One visit gives one call
    ''' with 57, however long the pointer stays.
    ''' </summary>
    Private Sub CheckBox57_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox57.MouseHover
        FacilityMapping(57)
        CheckBox57.Visible = True

    End Sub
    ''' <summary>
    ''' The handler has no guard for reentrance. If FacilityMapping(58) pumps messages, a leave for
    ''' PictureBox58 could run before this method shows CheckBox58.
    ''' </summary>
    Private Sub CheckBox58_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox58.MouseHover
        FacilityMapping(58)
        CheckBox58.Visible = True

    End Sub
    ''' <summary>
    ''' Hovering PictureBox59 runs this method alone; the number 59 and CheckBox59 appear only here
    ''' and in the matching leave handler.
    ''' </summary>
    Private Sub CheckBox59_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox59.MouseHover
        FacilityMapping(59)
        CheckBox59.Visible = True

    End Sub
    ''' <summary>
    ''' This is the last handler of the first numbered range. The next hover handlers pass numbers
    ''' from 200 upward, so FacilityMapping receives values from two separate ranges with a gap
    ''' between 60 and 200.
    ''' </summary>
    Private Sub CheckBox60_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox60.MouseHover
        ' Hovering a second icon while an earlier checkbox is still showing does not hide that
        ' earlier box here. Each box is hidden only by its own picture box's MouseLeave handler.
        FacilityMapping(60)
        ' CheckBox60 is the last box made visible by the first range. The second range starts
        ' again at 200 with the same call-then-show order.
        CheckBox60.Visible = True

    End Sub


#Region "Mouse over and Mouse leave event"

    ''' <summary>
    ''' Each leave handler only hides the checkbox, so a facility the user has checked stays checked
    ''' after the pointer moves away. Its selection survives even though the box is no longer on
    ''' screen. MouseLeave also fires when the pointer crossed the icon too fast for MouseHover,
    ''' which sets Visible to False on a box that is already hidden and has no visible effect.
    ''' </summary>
    Private Sub Checkbox0_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox0.MouseLeave
        ' Windows Forms raises MouseLeave on the picture box as soon as the pointer moves onto any
        ' other control, including one drawn on top of it. This box is hidden at that moment,
        ' whatever control the pointer has moved to.
        CheckBox0.Visible = False
    End Sub
    ''' <summary>
    ''' This handler hides CheckBox1 when the pointer leaves PictureBox1. It runs on every leave,
    ''' independent of anything a hover may have done.
    ''' </summary>
    Private Sub Checkbox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        CheckBox1.Visible = False
    End Sub
    ''' <summary>
    ''' Setting Visible to False on a box that is already hidden changes nothing, so a leave with no
    ''' preceding hover has no visible effect.
    ''' </summary>
    Private Sub Checkbox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        CheckBox2.Visible = False
    End Sub
    ''' <summary>
    ''' The Handles clause, not the method name, ties this method to PictureBox3.MouseLeave. The
    ''' body must keep naming CheckBox3 for the pair to stay consistent.
    ''' </summary>
    Private Sub Checkbox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        CheckBox3.Visible = False
    End Sub
    ''' <summary>
    ''' No facility call is made on leave. Whatever FacilityMapping produced on hover stays in place
    ''' after CheckBox4 is hidden.
    ''' </summary>
    Private Sub Checkbox4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        CheckBox4.Visible = False
    End Sub
    ''' <summary>
    ''' Hiding CheckBox5 changes only its visibility. It remains a child of its container with the
    ''' same position, so the next showing puts it back in the same place.
    ''' </summary>
    Private Sub Checkbox5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        CheckBox5.Visible = False
    End Sub
    ''' <summary>
    ''' When CheckBox6 actually changes from visible to hidden, its VisibleChanged event is raised
    ''' within this assignment.
    ''' </summary>
    Private Sub Checkbox6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        CheckBox6.Visible = False
    End Sub
    ''' <summary>
    ''' If the parent of CheckBox7 arranges its children automatically, hiding the box can move its
    ''' siblings. With fixed positions nothing else moves.
    ''' </summary>
    Private Sub Checkbox7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        CheckBox7.Visible = False
    End Sub
    ''' <summary>
    ''' Leaving PictureBox8 hides only CheckBox8. Boxes for other icons keep their current
    ''' visibility until their own picture boxes raise MouseLeave.
    ''' </summary>
    Private Sub Checkbox8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        CheckBox8.Visible = False
    End Sub
    ''' <summary>
    ''' The leave handlers run on the UI thread and do only one assignment each. Hiding is therefore
    ''' immediate, unlike showing, which waits on FacilityMapping.
    ''' </summary>
    Private Sub Checkbox9_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        CheckBox9.Visible = False
    End Sub
    ''' <summary>
    ''' The leave handlers for 10 through 60 pair with the hover handlers above, one for each
    ''' PictureBox. Adding a facility to this range means adding both a hover and a leave handler
    ''' that use the same number.
    ''' </summary>
    Private Sub Checkbox10_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.MouseLeave
        ' The number 10 appears only in the control names here. No value is passed on, so nothing
        ' outside the checkbox learns that the pointer left.
        CheckBox10.Visible = False
    End Sub
    Private Sub Checkbox11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseLeave
        CheckBox11.Visible = False
    End Sub
    Private Sub Checkbox12_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.MouseLeave
        ' A disabled or hidden PictureBox12 receives no pointer input. While it stays that way,
        ' this handler is not reached through normal pointer movement.
        CheckBox12.Visible = False
    End Sub
    Private Sub Checkbox13_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseLeave
        CheckBox13.Visible = False
    End Sub
    Private Sub Checkbox14_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseLeave
        ' If CheckBox14 had focus, hiding it takes it out of keyboard navigation until the next
        ' hover shows it again.
        CheckBox14.Visible = False
    End Sub
    Private Sub Checkbox15_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseLeave
        CheckBox15.Visible = False
    End Sub
    Private Sub Checkbox16_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseLeave
        ' A leave from PictureBox16 onto its own CheckBox16, when the box sits over the icon,
        ' hides that box at once. This handler makes no exception for that case.
        CheckBox16.Visible = False
    End Sub
    Private Sub Checkbox17_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseLeave
        CheckBox17.Visible = False
    End Sub
    Private Sub Checkbox18_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.MouseLeave
        ' Like the hover handlers, this one reads neither sender nor e. Listing another picture
        ' box in its Handles clause would make that box hide CheckBox18.
        CheckBox18.Visible = False
    End Sub
    Private Sub Checkbox19_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.MouseLeave
        CheckBox19.Visible = False
    End Sub
    Private Sub Checkbox20_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.MouseLeave
        ' The assignment is idempotent. Several leave events in a row for PictureBox20 leave
        ' CheckBox20 hidden exactly as one would.
        CheckBox20.Visible = False
    End Sub
    Private Sub Checkbox21_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseLeave
        CheckBox21.Visible = False
    End Sub
    Private Sub Checkbox22_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.MouseLeave
        ' Example: the pointer enters PictureBox22, rests, and CheckBox22 appears. It then moves
        ' to empty map space, this handler runs, and CheckBox22 is hidden.
        CheckBox22.Visible = False
    End Sub
    Private Sub Checkbox23_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.MouseLeave
        CheckBox23.Visible = False
    End Sub
    Private Sub Checkbox24_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.MouseLeave
        ' The method is Private and wired only through Handles. No code shown here calls it
        ' directly to hide CheckBox24.
        CheckBox24.Visible = False
    End Sub
    Private Sub Checkbox25_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.MouseLeave
        CheckBox25.Visible = False
    End Sub
    Private Sub Checkbox26_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox26.MouseLeave
        ' The order of these leave handlers in the class does not affect which one runs. Each is
        ' chosen solely by the event named in its Handles clause.
        CheckBox26.Visible = False
    End Sub
    Private Sub Checkbox27_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox27.MouseLeave
        CheckBox27.Visible = False
    End Sub
    Private Sub Checkbox28_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.MouseLeave
        ' Renaming PictureBox28 or CheckBox28 in the designer without updating this method stops
        ' it from compiling. The mismatch then surfaces at build time, not at run time.
        CheckBox28.Visible = False
    End Sub
    Private Sub Checkbox29_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.MouseLeave
        CheckBox29.Visible = False
    End Sub
    Private Sub Checkbox30_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.MouseLeave
        ' Only CheckBox30's visibility changes. The control is not disposed or removed, so the
        ' next hover over PictureBox30 can show it again.
        CheckBox30.Visible = False
    End Sub
    Private Sub Checkbox31_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox31.MouseLeave
        CheckBox31.Visible = False
    End Sub
    Private Sub Checkbox32_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.MouseLeave
        ' Hiding a checkbox does not raise CheckedChanged. Code that reacts to checking or
        ' unchecking CheckBox32 is not triggered here.
        CheckBox32.Visible = False
    End Sub
    Private Sub Checkbox33_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox33.MouseLeave
        CheckBox33.Visible = False
    End Sub
    Private Sub Checkbox34_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox34.MouseLeave
        ' The leave handlers have no return value. Setting CheckBox34.Visible is this method's
        ' entire effect.
        CheckBox34.Visible = False
    End Sub
    Private Sub Checkbox35_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.MouseLeave
        CheckBox35.Visible = False
    End Sub
    Private Sub Checkbox36_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox36.MouseLeave
        ' If two methods listed PictureBox36.MouseLeave, both would run on one leave in
        ' subscription order. Each would set the same box hidden, with no extra effect.
        CheckBox36.Visible = False
    End Sub
    Private Sub Checkbox37_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox37.MouseLeave
        CheckBox37.Visible = False
    End Sub
    Private Sub Checkbox38_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox38.MouseLeave
        ' When the pointer leaves the whole control or form while over PictureBox38, MouseLeave is
        ' still raised for that picture box, and this box is hidden.
        CheckBox38.Visible = False
    End Sub
    Private Sub Checkbox39_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox39.MouseLeave
        CheckBox39.Visible = False
    End Sub
    Private Sub Checkbox40_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox40.MouseLeave
        ' Example: leaving PictureBox40 hides CheckBox40, while CheckBox39 and CheckBox41 keep
        ' whatever visibility their own events last gave them.
        CheckBox40.Visible = False
    End Sub
    Private Sub Checkbox41_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox41.MouseLeave
        CheckBox41.Visible = False
    End Sub
    Private Sub Checkbox42_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox42.MouseLeave
        ' Hiding is unconditional. No flag is checked, so the box is hidden even if the user is in
        ' the middle of interacting with CheckBox42.
        CheckBox42.Visible = False
    End Sub
    Private Sub Checkbox43_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.MouseLeave
        CheckBox43.Visible = False
    End Sub
    Private Sub Checkbox44_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox44.MouseLeave
        ' The number 44 pairs this method with the PictureBox44 hover handler above. Both must
        ' change together if the icon is renumbered.
        CheckBox44.Visible = False
    End Sub
    Private Sub Checkbox45_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox45.MouseLeave
        CheckBox45.Visible = False
    End Sub
    Private Sub Checkbox46_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox46.MouseLeave
        ' Hidden controls do not take part in hit testing. Once CheckBox46 is hidden, pointer
        ' events at its position go to whatever control lies beneath.
        CheckBox46.Visible = False
    End Sub
    Private Sub Checkbox47_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox47.MouseLeave
        CheckBox47.Visible = False
    End Sub
    Private Sub Checkbox48_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox48.MouseLeave
        ' The leave handler does not wait on any other work. It runs as soon as Windows Forms
        ' raises MouseLeave for PictureBox48.
        CheckBox48.Visible = False
    End Sub
    Private Sub Checkbox49_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox49.MouseLeave
        CheckBox49.Visible = False
    End Sub
    Private Sub Checkbox50_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox50.MouseLeave
        ' As with every leave handler here, CheckBox50 is named directly. The method can only ever
        ' hide that one box.
        CheckBox50.Visible = False
    End Sub
    Private Sub Checkbox51_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox51.MouseLeave
        CheckBox51.Visible = False
    End Sub
    Private Sub Checkbox52_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox52.MouseLeave
        ' Leaving PictureBox52 does not undo or reverse the FacilityMapping(52) call made on
        ' hover. Only the box's visibility is restored.
        CheckBox52.Visible = False
    End Sub
    Private Sub Checkbox53_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox53.MouseLeave
        CheckBox53.Visible = False
    End Sub
    Private Sub Checkbox54_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox54.MouseLeave
        ' After this runs, CheckBox54 stays hidden until PictureBox54 next raises MouseHover.
        CheckBox54.Visible = False
    End Sub
    Private Sub Checkbox55_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox55.MouseLeave
        CheckBox55.Visible = False
    End Sub
    Private Sub Checkbox56_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox56.MouseLeave
        ' The leave handlers for this range are ordered by number like the hover handlers. The
        ' order matters only to a reader looking for a given suffix.
        CheckBox56.Visible = False
    End Sub
    Private Sub Checkbox57_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox57.MouseLeave
        CheckBox57.Visible = False
    End Sub
    Private Sub Checkbox58_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox58.MouseLeave
        ' A leave handler for PictureBox58 that hid a different box would still compile. Only the
        ' matching suffix in the body keeps the pair consistent.
        CheckBox58.Visible = False
    End Sub
    Private Sub Checkbox59_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox59.MouseLeave
        CheckBox59.Visible = False
    End Sub
    ''' <summary>
    ''' This ends the leave handlers for the first range. The outer region stays open, so the second
    ''' range's hover handlers and the nested leave region below are also inside it.
    ''' </summary>
    Private Sub Checkbox60_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox60.MouseLeave
        ' CheckBox60 is the last box hidden in the first range. The handlers that follow belong to
        ' the second range, which starts at 200.
        CheckBox60.Visible = False
    End Sub


    ''' <summary>
    ''' The second range begins with PictureBox200. FacilityMapping receives 200, the same number
    ''' that appears in both control names.
    ''' </summary>
    Private Sub CheckBox200_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox200.MouseHover
        FacilityMapping(200)
        ' Showing CheckBox200 comes after the call, as in the first range. A hover that ends in an
        ' exception leaves CheckBox200 as it was.
        CheckBox200.Visible = True

    End Sub

    ''' <summary>
    ''' The hover handlers for the second range follow the same pattern as the first, ordered by
    ''' number. The value passed to FacilityMapping is the picture box suffix itself, for example
    ''' 201 for PictureBox201, not an offset such as 1.
    ''' </summary>
    Private Sub CheckBox201_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox201.MouseHover
        ' As in the first range, the details are loaded first and the checkbox is shown only after
        ' FacilityMapping returns without throwing.
        FacilityMapping(201)
        ' CheckBox201 only becomes visible here. Its checked state, and so any selection made on
        ' an earlier visit, is left untouched.
        CheckBox201.Visible = True

    End Sub

    ''' <summary>
    ''' Nothing here converts 202 into a position within the range. FacilityMapping sees the raw
    ''' suffix, exactly as it sees 12 from PictureBox12.
    ''' </summary>
    Private Sub CheckBox202_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox202.MouseHover
        FacilityMapping(202)
        CheckBox202.Visible = True

    End Sub

    ''' <summary>
    ''' The handlers in this range read no shared fields. Hovering PictureBox203 has no effect on
    ''' any other icon's checkbox.
    ''' </summary>
    Private Sub CheckBox203_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox203.MouseHover
        FacilityMapping(203)
        CheckBox203.Visible = True

    End Sub
    ''' <summary>
    ''' Example: a hover over PictureBox204 leads to FacilityMapping(204), then CheckBox204 is
    ''' shown. The leave handler for PictureBox204 hides it later.
    ''' </summary>
    Private Sub CheckBox204_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox204.MouseHover
        FacilityMapping(204)
        CheckBox204.Visible = True

    End Sub
    ''' <summary>
    ''' Like the first range, each hover here fires once per visit after the pointer rests, so
    ''' FacilityMapping(205) runs at most once per visit.
    ''' </summary>
    Private Sub CheckBox205_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox205.MouseHover
        FacilityMapping(205)
        CheckBox205.Visible = True

    End Sub
    ''' <summary>
    ''' Because sender is ignored, sharing this method with another picture box would load facility
    ''' 206 for that box as well.
    ''' </summary>
    Private Sub CheckBox206_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox206.MouseHover
        FacilityMapping(206)
        CheckBox206.Visible = True

    End Sub
    ''' <summary>
    ''' A call to FacilityMapping(207) that takes a long time keeps the UI thread busy. During that
    ''' time no other hover or leave handler in this class runs.
    ''' </summary>
    Private Sub CheckBox207_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox207.MouseHover
        FacilityMapping(207)
        CheckBox207.Visible = True

    End Sub
    ''' <summary>
    ''' The literal 208 is the only link between this icon and the facility. Renumbering
    ''' PictureBox208 means editing this body by hand.
    ''' </summary>
    Private Sub CheckBox208_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox208.MouseHover
        FacilityMapping(208)
        CheckBox208.Visible = True

    End Sub
    ''' <summary>
    ''' Setting Visible to True when CheckBox209 is already shown changes nothing. Only the
    ''' FacilityMapping call has an effect in that case.
    ''' </summary>
    Private Sub CheckBox209_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox209.MouseHover
        FacilityMapping(209)
        CheckBox209.Visible = True

    End Sub
    ''' <summary>
    ''' The value 210 lies in the second range, which starts at 200, and cannot collide with the
    ''' first range's values of 60 and below.
    ''' </summary>
    Private Sub CheckBox210_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox210.MouseHover
        FacilityMapping(210)
        CheckBox210.Visible = True

    End Sub
    ''' <summary>
    ''' The Handles clause must name an event of a WithEvents field. PictureBox211 has to be
    ''' declared that way for this method to compile.
    ''' </summary>
    Private Sub CheckBox211_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox211.MouseHover
        FacilityMapping(211)
        CheckBox211.Visible = True

    End Sub
    ''' <summary>
    ''' Handlers that sit next to each other in this list need not be wired to picture boxes that
    ''' sit next to each other on the map. Only each method's Handles clause and its hard-coded
    ''' number decide which icon it serves.
    ''' </summary>
    Private Sub CheckBox212_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox212.MouseHover
        FacilityMapping(212)
        ' An exception from FacilityMapping(212) is not caught here and passes on to the
        ' application's handling of UI-thread exceptions.
        CheckBox212.Visible = True

    End Sub

    ''' <summary>
    ''' The method is Private, so the only route to it is PictureBox213.MouseHover.
    ''' </summary>
    Private Sub CheckBox213_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox213.MouseHover
        FacilityMapping(213)
        CheckBox213.Visible = True

    End Sub

    ''' <summary>
    ''' A disabled or hidden PictureBox214 receives no pointer input, so no hover reaches this
    ''' method while it is in that state.
    ''' </summary>
    Private Sub CheckBox214_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox214.MouseHover
        FacilityMapping(214)
        CheckBox214.Visible = True

    End Sub
    ''' <summary>
    ''' If CheckBox215 has a VisibleChanged handler, it runs inside the assignment below, before
    ''' this method returns.
    ''' </summary>
    Private Sub CheckBox215_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox215.MouseHover
        FacilityMapping(215)
        CheckBox215.Visible = True

    End Sub
    ''' <summary>
    ''' Several second-range boxes can be visible at once, because showing CheckBox216 does not hide
    ''' any other box.
    ''' </summary>
    Private Sub CheckBox216_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox216.MouseHover
        FacilityMapping(216)
        CheckBox216.Visible = True

    End Sub
    Private Sub CheckBox217_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox217.MouseHover
        FacilityMapping(217)
        CheckBox217.Visible = True

    End Sub
    ''' <summary>
    ''' The value 218 is typed in directly and not computed. Each literal in this range matches its
    ''' picture box only because it was written that way.
    ''' </summary>
    Private Sub CheckBox218_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox218.MouseHover
        FacilityMapping(218)
        CheckBox218.Visible = True

    End Sub
    Private Sub CheckBox219_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox219.MouseHover
        FacilityMapping(219)
        CheckBox219.Visible = True

    End Sub
    ''' <summary>
    ''' MouseHover carries a plain EventArgs. This handler cannot know where on PictureBox220 the
    ''' pointer rests.
    ''' </summary>
    Private Sub CheckBox220_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox220.MouseHover
        FacilityMapping(220)
        CheckBox220.Visible = True

    End Sub
    Private Sub CheckBox221_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox221.MouseHover
        FacilityMapping(221)
        CheckBox221.Visible = True

    End Sub
    ''' <summary>
    ''' Example: PictureBox222 sends 222, never 22. The second range's numbers are kept apart from
    ''' the first range's by their size alone.
    ''' </summary>
    Private Sub CheckBox222_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox222.MouseHover
        FacilityMapping(222)
        CheckBox222.Visible = True

    End Sub
    Private Sub CheckBox223_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox223.MouseHover
        FacilityMapping(223)
        CheckBox223.Visible = True

    End Sub
    ''' <summary>
    ''' Adding a Handles entry for PictureBox224.MouseHover to a second method would run both on one
    ''' hover and call FacilityMapping(224) twice.
    ''' </summary>
    Private Sub CheckBox224_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox224.MouseHover
        FacilityMapping(224)
        CheckBox224.Visible = True

    End Sub
    Private Sub CheckBox225_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox225.MouseHover
        FacilityMapping(225)
        CheckBox225.Visible = True

    End Sub
    ''' <summary>
    ''' Showing CheckBox226 does not move focus to it. Keyboard input stays with whichever control
    ''' had focus.
    ''' </summary>
    Private Sub CheckBox226_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox226.MouseHover
        FacilityMapping(226)
        CheckBox226.Visible = True

    End Sub
    Private Sub CheckBox227_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox227.MouseHover
        FacilityMapping(227)
        CheckBox227.Visible = True

    End Sub
    ''' <summary>
    ''' The method name starting with CheckBox228 plays no part in the wiring. The event comes from
    ''' PictureBox228, as named in Handles.
    ''' </summary>
    Private Sub CheckBox228_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox228.MouseHover
        FacilityMapping(228)
        CheckBox228.Visible = True

    End Sub
    Private Sub CheckBox229_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox229.MouseHover
        FacilityMapping(229)
        CheckBox229.Visible = True

    End Sub
    ''' <summary>
    ''' FacilityMapping(230) is called again on each new visit. Nothing in this handler remembers an
    ''' earlier result.
    ''' </summary>
    Private Sub CheckBox230_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox230.MouseHover
        FacilityMapping(230)
        CheckBox230.Visible = True

    End Sub
    Private Sub CheckBox231_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox231.MouseHover
        FacilityMapping(231)
        CheckBox231.Visible = True

    End Sub
    ''' <summary>
    ''' Example of the fixed order: FacilityMapping(232) finishes first, then CheckBox232.Visible
    ''' becomes True, all within one MouseHover event.
    ''' </summary>
    Private Sub CheckBox232_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox232.MouseHover
        FacilityMapping(232)
        CheckBox232.Visible = True

    End Sub
    Private Sub CheckBox233_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox233.MouseHover
        FacilityMapping(233)
        CheckBox233.Visible = True

    End Sub
    ''' <summary>
    ''' Moving PictureBox234 on the map in the designer leaves this number unchanged. The facility
    ''' it loads depends only on the literal here.
    ''' </summary>
    Private Sub CheckBox234_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox234.MouseHover
        FacilityMapping(234)
        CheckBox234.Visible = True

    End Sub
    Private Sub CheckBox235_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox235.MouseHover
        FacilityMapping(235)
        CheckBox235.Visible = True

    End Sub
    ''' <summary>
    ''' This method does no work other than one call and one assignment. Its effect on a repeat
    ''' hover is the same as on the first.
    ''' </summary>
    Private Sub CheckBox236_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox236.MouseHover
        FacilityMapping(236)
        CheckBox236.Visible = True

    End Sub
    Private Sub CheckBox237_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox237.MouseHover
        FacilityMapping(237)
        CheckBox237.Visible = True

    End Sub
    ''' <summary>
    ''' The value 238 reaches FacilityMapping only when PictureBox238 raises MouseHover, after the
    ''' pointer has rested on it.
    ''' </summary>
    Private Sub CheckBox238_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox238.MouseHover
        FacilityMapping(238)
        CheckBox238.Visible = True

    End Sub
    Private Sub CheckBox239_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox239.MouseHover
        FacilityMapping(239)
        CheckBox239.Visible = True

    End Sub
    ''' <summary>
    ''' If FacilityMapping(240) pumps messages, other pointer events could be handled before this
    ''' method shows CheckBox240.
    ''' </summary>
    Private Sub CheckBox240_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox240.MouseHover
        FacilityMapping(240)
        CheckBox240.Visible = True

    End Sub
    Private Sub CheckBox241_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox241.MouseHover
        FacilityMapping(241)
        CheckBox241.Visible = True

    End Sub
    ''' <summary>
    ''' The handler needs CheckBox242 and PictureBox242 to exist with these exact names. A rename in
    ''' the designer shows up as a build error here.
    ''' </summary>
    Private Sub CheckBox242_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox242.MouseHover
        FacilityMapping(242)
        CheckBox242.Visible = True

    End Sub
    Private Sub CheckBox243_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox243.MouseHover
        FacilityMapping(243)
        CheckBox243.Visible = True

    End Sub
    ''' <summary>
    ''' Hovering PictureBox244 leaves CheckBox243 and CheckBox245 as they are. Each box is shown
    ''' only by the hover of its own picture box.
    ''' </summary>
    Private Sub CheckBox244_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox244.MouseHover
        FacilityMapping(244)
        CheckBox244.Visible = True

    End Sub
    Private Sub CheckBox245_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox245.MouseHover
        FacilityMapping(245)
        CheckBox245.Visible = True

    End Sub
    ''' <summary>
    ''' The number 246 and the names PictureBox246 and CheckBox246 must all agree. The compiler
    ''' checks the names but not that the number matches them.
    ''' </summary>
    Private Sub CheckBox246_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox246.MouseHover
        FacilityMapping(246)
        CheckBox246.Visible = True

    End Sub
    Private Sub CheckBox247_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox247.MouseHover
        FacilityMapping(247)
        CheckBox247.Visible = True

    End Sub
    ''' <summary>
    ''' The hover for PictureBox248 runs on the UI thread, so CheckBox248 appears only after the
    ''' call returns and the control next repaints.
    ''' </summary>
    Private Sub CheckBox248_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox248.MouseHover
        FacilityMapping(248)
        CheckBox248.Visible = True

    End Sub
    Private Sub CheckBox249_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox249.MouseHover
        FacilityMapping(249)
        CheckBox249.Visible = True

    End Sub
    ''' <summary>
    ''' As with every second-range hover, the argument 250 is the picture box suffix itself, not an
    ''' offset from 200.
    ''' </summary>
    Private Sub CheckBox250_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox250.MouseHover
        FacilityMapping(250)
        CheckBox250.Visible = True

    End Sub
    Private Sub CheckBox251_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox251.MouseHover
        FacilityMapping(251)
        CheckBox251.Visible = True

    End Sub
    ''' <summary>
    ''' A quick pass across PictureBox252 raises no hover, so FacilityMapping(252) is not called and
    ''' CheckBox252 is not shown.
    ''' </summary>
    Private Sub CheckBox252_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox252.MouseHover
        FacilityMapping(252)
        CheckBox252.Visible = True

    End Sub
    Private Sub CheckBox253_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox253.MouseHover
        FacilityMapping(253)
        CheckBox253.Visible = True

    End Sub
    ''' <summary>
    ''' The handler has no parameters it uses. Its behaviour is fixed entirely by the literal 254
    ''' and the CheckBox254 field.
    ''' </summary>
    Private Sub CheckBox254_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox254.MouseHover
        FacilityMapping(254)
        CheckBox254.Visible = True

    End Sub
    ''' <summary>
    ''' The Handles clause needs PictureBox255 to be declared WithEvents on this class. If that
    ''' control is removed from the designer, this handler no longer compiles rather than failing
    ''' quietly.
    ''' </summary>
    Private Sub CheckBox255_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox255.MouseHover
        FacilityMapping(255)
        CheckBox255.Visible = True

    End Sub
    ''' <summary>
    ''' Example: PictureBox256 yields FacilityMapping(256), then CheckBox256 becomes visible. No
    ''' other facility number is involved.
    ''' </summary>
    Private Sub CheckBox256_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox256.MouseHover
        FacilityMapping(256)
        CheckBox256.Visible = True

    End Sub
    Private Sub CheckBox257_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox257.MouseHover
        FacilityMapping(257)
        CheckBox257.Visible = True

    End Sub
    ''' <summary>
    ''' If the pointer comes back to PictureBox258 after leaving, this handler runs again once the
    ''' hover delay passes, and FacilityMapping(258) is called again.
    ''' </summary>
    Private Sub CheckBox258_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox258.MouseHover
        FacilityMapping(258)
        CheckBox258.Visible = True

    End Sub
    Private Sub CheckBox259_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox259.MouseHover
        FacilityMapping(259)
        CheckBox259.Visible = True

    End Sub
    ''' <summary>
    ''' The value 260 continues the same pattern, a literal equal to the picture box suffix, passed
    ''' before the checkbox is shown.
    ''' </summary>
    Private Sub CheckBox260_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox260.MouseHover
        FacilityMapping(260)
        CheckBox260.Visible = True

    End Sub
    Private Sub CheckBox261_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox261.MouseHover
        FacilityMapping(261)
        CheckBox261.Visible = True

    End Sub
    ''' <summary>
    ''' Showing CheckBox262 is not undone by any other hover. Only a MouseLeave handler that names
    ''' CheckBox262 hides it.
    ''' </summary>
    Private Sub CheckBox262_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox262.MouseHover
        FacilityMapping(262)
        CheckBox262.Visible = True

    End Sub
    Private Sub CheckBox263_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox263.MouseHover
        FacilityMapping(263)
        CheckBox263.Visible = True

    End Sub
    ''' <summary>
    ''' Like the others, this hover handler is wired only by Handles PictureBox264.MouseHover. Its
    ''' place in the class is irrelevant to when it runs.
    ''' </summary>
    Private Sub CheckBox264_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox264.MouseHover
        FacilityMapping(264)
        CheckBox264.Visible = True

    End Sub
    ''' <summary>
    ''' PictureBox265 sends 265, the highest number passed to FacilityMapping by these handlers.
    ''' </summary>
    Private Sub CheckBox265_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox265.MouseHover
        FacilityMapping(265)
        ' The box is made visible only after the call returns without throwing; otherwise
        ' CheckBox265 is left as it was.
        CheckBox265.Visible = True

    End Sub

#Region "Mouse Leave "

    ''' <summary>
    ''' The nested "Mouse Leave" region only groups lines for folding in the editor. It has no
    ''' effect on compiled code or on which handler runs.
    ''' </summary>
    Private Sub Checkbox200_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox200.MouseLeave
        ' Hiding CheckBox200 is unconditional and does not depend on whether the matching hover
        ' loaded facility 200 during this visit.
        CheckBox200.Visible = False
    End Sub
    ''' <summary>
    ''' The leave handlers for the second range also change only Visible. A facility chosen while
    ''' its icon was hovered stays chosen after the pointer leaves, so whatever reads the checkboxes
    ''' sees it even when the box is hidden.
    ''' </summary>
    Private Sub Checkbox201_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox201.MouseLeave
        ' If the pointer goes straight from one icon to another, this leave and the other icon's
        ' hover run one after the other. The new checkbox appears only after that icon's hover
        ' delay has passed, so for a moment neither checkbox is showing.
        CheckBox201.Visible = False
    End Sub
    ''' <summary>
    ''' The leave handlers of the second range do not call FacilityMapping. Leaving PictureBox202
    ''' changes only CheckBox202's visibility.
    ''' </summary>
    Private Sub Checkbox202_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox202.MouseLeave
        CheckBox202.Visible = False
    End Sub
    Private Sub Checkbox203_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox203.MouseLeave
        CheckBox203.Visible = False
    End Sub
    ''' <summary>
    ''' Hiding an already hidden CheckBox204 changes nothing, so repeated leave events for
    ''' PictureBox204 are harmless.
    ''' </summary>
    Private Sub Checkbox204_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox204.MouseLeave
        CheckBox204.Visible = False
    End Sub
    Private Sub Checkbox205_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox205.MouseLeave
        CheckBox205.Visible = False
    End Sub
    ''' <summary>
    ''' If CheckBox206 actually changes from visible to hidden, its VisibleChanged event is raised
    ''' within this assignment.
    ''' </summary>
    Private Sub Checkbox206_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox206.MouseLeave
        CheckBox206.Visible = False
    End Sub
    Private Sub Checkbox207_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox207.MouseLeave
        CheckBox207.Visible = False
    End Sub
    ''' <summary>
    ''' Example: leaving PictureBox208 hides CheckBox208 only. CheckBox207 and CheckBox209 keep
    ''' their current visibility.
    ''' </summary>
    Private Sub Checkbox208_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox208.MouseLeave
        CheckBox208.Visible = False
    End Sub
    Private Sub Checkbox209_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox209.MouseLeave
        CheckBox209.Visible = False
    End Sub
    ''' <summary>
    ''' A disabled or hidden PictureBox210 receives no pointer input, so this handler is not reached
    ''' through the pointer while it stays that way.
    ''' </summary>
    Private Sub Checkbox210_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox210.MouseLeave
        CheckBox210.Visible = False
    End Sub
    Private Sub Checkbox211_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox211.MouseLeave
        CheckBox211.Visible = False
    End Sub
    ''' <summary>
    ''' Sender is not read. Listing another picture box in this Handles clause would make that box
    ''' hide CheckBox212 on leave.
    ''' </summary>
    Private Sub Checkbox212_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox212.MouseLeave
        CheckBox212.Visible = False
    End Sub
    Private Sub Checkbox213_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox213.MouseLeave
        CheckBox213.Visible = False
    End Sub
    ''' <summary>
    ''' Once hidden, CheckBox214 takes no clicks, so the user cannot change it through the pointer
    ''' until the next hover shows it.
    ''' </summary>
    Private Sub Checkbox214_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox214.MouseLeave
        CheckBox214.Visible = False
    End Sub
    Private Sub Checkbox215_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox215.MouseLeave
        CheckBox215.Visible = False
    End Sub
    ''' <summary>
    ''' The method is Private and reached only through PictureBox216.MouseLeave.
    ''' </summary>
    Private Sub Checkbox216_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox216.MouseLeave
        CheckBox216.Visible = False
    End Sub
    Private Sub Checkbox217_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox217.MouseLeave
        CheckBox217.Visible = False
    End Sub
    ''' <summary>
    ''' If the parent of CheckBox218 lays out its children automatically, hiding it can move
    ''' siblings. With fixed positions nothing else moves.
    ''' </summary>
    Private Sub Checkbox218_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox218.MouseLeave
        CheckBox218.Visible = False
    End Sub
    Private Sub Checkbox219_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox219.MouseLeave
        CheckBox219.Visible = False
    End Sub
    ''' <summary>
    ''' The control is not disposed here. It stays in its container, ready for the next hover over
    ''' PictureBox220 to show it.
    ''' </summary>
    Private Sub Checkbox220_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox220.MouseLeave
        CheckBox220.Visible = False
    End Sub
    Private Sub Checkbox221_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox221.MouseLeave
        CheckBox221.Visible = False
    End Sub
    ''' <summary>
    ''' Hiding does not raise CheckedChanged, so code watching CheckBox222's checked state is not
    ''' triggered by this assignment.
    ''' </summary>
    Private Sub Checkbox222_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox222.MouseLeave
        CheckBox222.Visible = False
    End Sub
    Private Sub Checkbox223_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox223.MouseLeave
        CheckBox223.Visible = False
    End Sub
    ''' <summary>
    ''' Renaming PictureBox224 or CheckBox224 without updating this method stops it from compiling,
    ''' so a mismatch is caught at build time.
    ''' </summary>
    Private Sub Checkbox224_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox224.MouseLeave
        CheckBox224.Visible = False
    End Sub
    Private Sub Checkbox225_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox225.MouseLeave
        CheckBox225.Visible = False
    End Sub
    ''' <summary>
    ''' The leave handler runs as soon as the pointer leaves PictureBox226, with no delay like the
    ''' one MouseHover waits for.
    ''' </summary>
    Private Sub Checkbox226_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox226.MouseLeave
        CheckBox226.Visible = False
    End Sub
    Private Sub Checkbox227_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox227.MouseLeave
        CheckBox227.Visible = False
    End Sub
    ''' <summary>
    ''' Example: the pointer rests on PictureBox228, CheckBox228 appears; the pointer moves off,
    ''' this runs, and CheckBox228 is hidden again.
    ''' </summary>
    Private Sub Checkbox228_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox228.MouseLeave
        CheckBox228.Visible = False
    End Sub
    Private Sub Checkbox229_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox229.MouseLeave
        CheckBox229.Visible = False
    End Sub
    ''' <summary>
    ''' If two methods handled PictureBox230.MouseLeave, both would run on one leave. Each would
    ''' hide the same box, with no further effect.
    ''' </summary>
    Private Sub Checkbox230_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox230.MouseLeave
        CheckBox230.Visible = False
    End Sub
    Private Sub Checkbox231_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox231.MouseLeave
        CheckBox231.Visible = False
    End Sub
    ''' <summary>
    ''' The suffix 232 in the Handles clause and in the body must match the hover handler for
    ''' PictureBox232 for show and hide to stay paired.
    ''' </summary>
    Private Sub Checkbox232_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox232.MouseLeave
        CheckBox232.Visible = False
    End Sub
    Private Sub Checkbox233_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox233.MouseLeave
        CheckBox233.Visible = False
    End Sub
    ''' <summary>
    ''' Hidden controls take no part in hit testing. After this line, pointer events at
    ''' CheckBox234's position go to the control beneath it.
    ''' </summary>
    Private Sub Checkbox234_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox234.MouseLeave
        CheckBox234.Visible = False
    End Sub
    Private Sub Checkbox235_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox235.MouseLeave
        CheckBox235.Visible = False
    End Sub
    ''' <summary>
    ''' This method does a single assignment and nothing that can wait, so the box disappears as
    ''' soon as the event is raised.
    ''' </summary>
    Private Sub Checkbox236_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox236.MouseLeave
        CheckBox236.Visible = False
    End Sub
    Private Sub Checkbox237_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox237.MouseLeave
        CheckBox237.Visible = False
    End Sub
    ''' <summary>
    ''' When the pointer leaves the whole form while over PictureBox238, MouseLeave is still raised
    ''' for it and CheckBox238 is hidden.
    ''' </summary>
    Private Sub Checkbox238_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox238.MouseLeave
        CheckBox238.Visible = False
    End Sub
    Private Sub Checkbox239_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox239.MouseLeave
        CheckBox239.Visible = False
    End Sub
    ''' <summary>
    ''' The leave handlers read no shared state, so leaving PictureBox240 has no effect on any other
    ''' facility's checkbox.
    ''' </summary>
    Private Sub Checkbox240_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox240.MouseLeave
        CheckBox240.Visible = False
    End Sub
    Private Sub Checkbox241_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox241.MouseLeave
        CheckBox241.Visible = False
    End Sub
    ''' <summary>
    ''' Leaving PictureBox242 does not reverse the FacilityMapping(242) call made on hover; only the
    ''' box's visibility returns to hidden.
    ''' </summary>
    Private Sub Checkbox242_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox242.MouseLeave
        CheckBox242.Visible = False
    End Sub
    Private Sub Checkbox243_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox243.MouseLeave
        CheckBox243.Visible = False
    End Sub
    ''' <summary>
    ''' The order of these handlers in the class is only for reading. Which one runs is decided by
    ''' the event in each Handles clause.
    ''' </summary>
    Private Sub Checkbox244_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox244.MouseLeave
        CheckBox244.Visible = False
    End Sub
    Private Sub Checkbox245_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox245.MouseLeave
        CheckBox245.Visible = False
    End Sub
    ''' <summary>
    ''' A leave handler that hid a different box from the one its suffix names would still compile.
    ''' The matching numbers here keep the pair consistent.
    ''' </summary>
    Private Sub Checkbox246_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox246.MouseLeave
        CheckBox246.Visible = False
    End Sub
    Private Sub Checkbox247_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox247.MouseLeave
        CheckBox247.Visible = False
    End Sub
    ''' <summary>
    ''' Example: leaving PictureBox248 hides CheckBox248, which stays hidden until PictureBox248
    ''' next raises MouseHover.
    ''' </summary>
    Private Sub Checkbox248_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox248.MouseLeave
        CheckBox248.Visible = False
    End Sub
    Private Sub Checkbox249_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox249.MouseLeave
        CheckBox249.Visible = False
    End Sub
    ''' <summary>
    ''' If CheckBox250 had focus, hiding it takes it out of keyboard navigation until the next hover
    ''' shows it.
    ''' </summary>
    Private Sub Checkbox250_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox250.MouseLeave
        CheckBox250.Visible = False
    End Sub
    Private Sub Checkbox251_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox251.MouseLeave
        CheckBox251.Visible = False
    End Sub
    ''' <summary>
    ''' No flag or mode is checked before hiding, so CheckBox252 is hidden even while the user is
    ''' using it.
    ''' </summary>
    Private Sub Checkbox252_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox252.MouseLeave
        CheckBox252.Visible = False
    End Sub
    Private Sub Checkbox253_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox253.MouseLeave
        CheckBox253.Visible = False
    End Sub
    ''' <summary>
    ''' CheckBox254 keeps its location and other properties while hidden, so the next showing puts
    ''' it back in the same place.
    ''' </summary>
    Private Sub Checkbox254_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox254.MouseLeave
        CheckBox254.Visible = False
    End Sub
    Private Sub Checkbox255_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox255.MouseLeave
        CheckBox255.Visible = False
    End Sub
    ''' <summary>
    ''' The number 256 appears only in the control names. No value is passed anywhere when the
    ''' pointer leaves PictureBox256.
    ''' </summary>
    Private Sub Checkbox256_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox256.MouseLeave
        CheckBox256.Visible = False
    End Sub
    Private Sub Checkbox257_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox257.MouseLeave
        CheckBox257.Visible = False
    End Sub
    ''' <summary>
    ''' Only the Handles clause ties this method to PictureBox258, and the method's name plays no
    ''' part in the wiring. The body must keep hiding CheckBox258 so that it matches the number
    ''' shown by the PictureBox258 hover handler.
    ''' </summary>
    Private Sub Checkbo258_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox258.MouseLeave
        ' Setting Visible to False here is the whole effect; nothing else about CheckBox258 or
        ' facility 258 changes on leave.
        CheckBox258.Visible = False
    End Sub
    ''' <summary>
    ''' As with every leave handler here, the box is hidden whether or not the hover for the same
    ''' picture box ever fired during this visit.
    ''' </summary>
    Private Sub Checkbox259_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox259.MouseLeave
        ' CheckBox259 is the last box hidden by these handlers. It pairs with the hover handler
        ' that passes 259 to FacilityMapping.
        CheckBox259.Visible = False
    End Sub
#End Region
#End Region

End Class
