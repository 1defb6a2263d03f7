' Arranges the webcam form's camera tiles (Panel1 to Panel4) inside Panel5 according to how many
' entries ListBox1 holds (1 to 4) and the viewstyle setting. With viewstyle 1 the tiles form a
' grid of halves or quadrants. Any other viewstyle gives one large tile plus a side strip, Panel6,
' that holds the remaining tiles stacked in thirds. In that mode currentviewcam decides which tile
' is the large one. After the panels are placed, the recording and demo overlay labels are moved
' to match, and when dmv is set the demo labels are raised and shown per tile.
Imports System.Data.OleDb
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Video.FFMPEG
Imports AForge.Vision
Imports AForge
Imports NAudio.Wave
Imports System.Math

Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''
    '   Bien su dung chao ra thu tuc   '
    ''''''''''''''''''''''''''''''''''''
    '   thu tuc chao ra moi            '
    ''''''''''''''''''''''''''''''''''''
    Private Sub adjusnew()
        ' Lays out the panels using the form-level state viewstyle, currentviewcam, dmv and the
        ' count of ListBox1. wawidth and waheight serve as scratch tile sizes throughout, and each
        ' layout branch overwrites them. The values set here from PictureBox2.Top and the form
        ' Width only survive when the list holds 0 or more than 4 items.
        waheight = PictureBox2.Top
        wawidth = Width
        ' Right-aligns Label2 10 pixels in from PictureBox2's width and puts Label1 10 pixels to
        ' its left, both 5 pixels below PictureBox2's top.
        Label2.Top = PictureBox2.Top + 5
        Label2.Left = PictureBox2.Width - Label2.Width - 10
        Label1.Top = PictureBox2.Top + 5
        Label1.Left = Label2.Left - Label1.Width - 10

        li.Top = PictureBox2.Top + 5
        li1.Top = PictureBox2.Top + 5
        li2.Top = PictureBox2.Top + 5
        li3.Top = PictureBox2.Top + 5
        li4.Top = PictureBox2.Top + 5
        li5.Top = PictureBox2.Top + 5


        ' Strip mode moves tiles into Panel6, so every tile is first put back under Panel5.
        ' Without this, a tile moved to the strip by an earlier call would stay there after a
        ' switch to grid mode or after a change of main camera.
        Panel1.Parent = Panel5
        Panel2.Parent = Panel5
        Panel3.Parent = Panel5
        Panel4.Parent = Panel5

        ' All tiles start hidden and each branch shows only the ones it lays out. As a result, a
        ' count of 0 or above 4 leaves every tile hidden.
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        ' Grid mode: the side strip is never used here.
        If viewstyle = 1 Then
            Panel6.Visible = False
            ' A single camera fills all of Panel5. The unused tiles are parked at the origin and
            ' stay hidden.
            If ListBox1.Items.Count = 1 Then
                wawidth = Panel5.Width
                waheight = Panel5.Height

                Panel1.Width = wawidth
                Panel1.Height = waheight
                Panel1.Top = 0
                Panel1.Left = 0

                Panel2.Top = 0
                Panel2.Left = 0

                Panel3.Top = 0
                Panel3.Left = 0

                Panel4.Top = 0
                Panel4.Left = 0


                Panel1.Visible = True
            ElseIf ListBox1.Items.Count = 2 Then
                ' Two cameras sit side by side at half width. The "/" yields a Double, which
                ' rounds to nearest when stored in an integer size, so an 801-pixel Panel5 gives
                ' 400-pixel tiles. Panel2.Left is taken from Panel1.Width so the two tiles abut
                ' exactly.
                wawidth = Panel5.Width / 2
                waheight = Panel5.Height
                Panel1.Width = wawidth
                Panel1.Height = waheight
                Panel1.Top = 0
                Panel1.Left = 0

                Panel2.Width = wawidth
                Panel2.Height = waheight
                Panel2.Top = 0
                Panel2.Left = Panel1.Width

                Panel3.Top = 0
                Panel3.Left = 0

                Panel4.Top = 0
                Panel4.Left = 0

                Panel1.Visible = True
                Panel2.Visible = True
            ElseIf ListBox1.Items.Count = 3 Then
                ' Three cameras use a 2x2 quadrant grid with the bottom-right quadrant left empty.
                ' For example, an 800x600 Panel5 gives 400x300 tiles, with Panel2 at (400,0) and
                ' Panel3 at (0,300).
                wawidth = Panel5.Width / 2
                waheight = Panel5.Height / 2
                Panel1.Width = wawidth
                Panel1.Height = waheight
                Panel1.Top = 0
                Panel1.Left = 0

                Panel2.Width = wawidth
                Panel2.Height = waheight
                Panel2.Top = 0
                Panel2.Left = Panel1.Width

                Panel3.Width = wawidth
                Panel3.Height = waheight
                Panel3.Top = Panel1.Height
                Panel3.Left = 0

                Panel4.Top = 0
                Panel4.Left = 0

                Panel1.Visible = True
                Panel2.Visible = True
                Panel3.Visible = True
            ElseIf ListBox1.Items.Count = 4 Then
                ' Four cameras fill all four quadrants, and Panel4 sits at (Panel1.Width,
                ' Panel1.Height).
                wawidth = Panel5.Width / 2
                waheight = Panel5.Height / 2
                Panel1.Width = wawidth
                Panel1.Height = waheight
                Panel1.Top = 0
                Panel1.Left = 0

                Panel2.Width = wawidth
                Panel2.Height = waheight
                Panel2.Top = 0
                Panel2.Left = Panel1.Width

                Panel3.Width = wawidth
                Panel3.Height = waheight
                Panel3.Top = Panel1.Height
                Panel3.Left = 0
                Panel4.Width = wawidth
                Panel4.Height = waheight
                Panel4.Top = Panel1.Height
                Panel4.Left = Panel1.Width

                Panel1.Visible = True
                Panel2.Visible = True
                Panel3.Visible = True
                Panel4.Visible = True
            End If
        Else
            ' Strip mode with one camera: the strip is hidden and the single tile fills Panel5, as
            ' in grid mode.
            If ListBox1.Items.Count = 1 Then
                Panel6.Visible = False
                wawidth = Panel5.Width
                waheight = Panel5.Height

                Panel1.Width = wawidth
                Panel1.Height = waheight
                Panel1.Top = 0
                Panel1.Left = 0

                Panel2.Top = 0
                Panel2.Left = 0

                Panel3.Top = 0
                Panel3.Left = 0

                Panel4.Top = 0
                Panel4.Left = 0


                Panel1.Visible = True
            ElseIf ListBox1.Items.Count = 2 Then

                ' The main area is Panel5 minus the strip's width. For example, with Panel5 1000
                ' wide and Panel6 250 wide, the main tile is 750 wide. Strip tiles are as wide as
                ' Panel6 and a third of its height, which gives three slots, one for each possible
                ' non-main camera.
                Panel6.Visible = True
                wawidth = Panel5.Width - Panel6.Width
                waheight = Panel5.Height
                ' currentviewcam chooses the tile shown large. With two cameras only the value 1
                ' is tested, so any other value makes Panel2 the main tile.
                If currentviewcam = 1 Then
                    Panel1.Parent = Panel5
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    
                    Panel2.Parent = Panel6
                    ' The main tile has already consumed the main-area size, so wawidth and
                    ' waheight are recomputed for the strip slot. Reversing this order would give
                    ' the main tile the thumbnail size.
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = 0
                    Panel2.Left = 0
                Else
                    Panel2.Parent = Panel5
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = 0
                    Panel2.Left = 0
                    
                    Panel1.Parent = Panel6
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                End If
               
                Panel3.Top = 0
                Panel3.Left = 0

                Panel4.Top = 0
                Panel4.Left = 0

                Panel1.Visible = True
                Panel2.Visible = True
            ElseIf ListBox1.Items.Count = 3 Then

                Panel6.Visible = True
                wawidth = Panel5.Width - Panel6.Width
                waheight = Panel5.Height
                ' Each case sizes the chosen main tile first, then stacks the other two in the
                ' strip in ascending panel order. The second slot's top is the first slot's
                ' height.
                If currentviewcam = 1 Then
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3

                    Panel2.Parent = Panel6
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = 0
                    Panel2.Left = 0
                    Panel3.Parent = Panel6
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = Panel2.Height
                    Panel3.Left = 0
                ElseIf currentviewcam = 2 Then
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = 0
                    Panel2.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3

                    Panel1.Parent = Panel6
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    Panel3.Parent = Panel6
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = Panel1.Height
                    Panel3.Left = 0
                ElseIf currentviewcam = 3 Then
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = 0
                    Panel3.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3

                    Panel1.Parent = Panel6
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    Panel2.Parent = Panel6
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = Panel1.Height
                    Panel2.Left = 0
                End If
               
                ' Panel4 is unused with three cameras and is only parked. It stays hidden from the
                ' reset above.
                Panel4.Top = 0
                Panel4.Left = 0

                Panel1.Visible = True
                Panel2.Visible = True
                Panel3.Visible = True

            ElseIf ListBox1.Items.Count = 4 Then


                Panel6.Visible = True
                wawidth = Panel5.Width - Panel6.Width
                waheight = Panel5.Height
                ' With four cameras the three non-main tiles fill the strip in ascending order, at
                ' tops 0, h and 2h. For example, with currentviewcam 3, Panel1 goes top, Panel2
                ' middle and Panel4 bottom, each h = Panel6.Height / 3 tall.
                If currentviewcam = 1 Then
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3

                    Panel2.Parent = Panel6
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = 0
                    Panel2.Left = 0
                    Panel3.Parent = Panel6
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = Panel2.Height
                    Panel3.Left = 0
                    Panel4.Parent = Panel6
                    Panel4.Width = wawidth
                    Panel4.Height = waheight
                    ' The bottom slot's top is the sum of the two slot heights above it, so it
                    ' starts where the middle one ends.
                    Panel4.Top = Panel2.Height + Panel3.Height
                    Panel4.Left = 0
                ElseIf currentviewcam = 2 Then
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = 0
                    Panel2.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3

                    Panel1.Parent = Panel6
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    Panel3.Parent = Panel6
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = Panel1.Height
                    Panel3.Left = 0
                    Panel4.Parent = Panel6
                    Panel4.Width = wawidth
                    Panel4.Height = waheight
                    Panel4.Top = Panel1.Height + Panel3.Height
                    Panel4.Left = 0
                ElseIf currentviewcam = 3 Then
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = 0
                    Panel3.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3
                    Panel1.Parent = Panel6
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    Panel2.Parent = Panel6
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = Panel1.Height
                    Panel2.Left = 0
                    Panel4.Parent = Panel6
                    Panel4.Width = wawidth
                    Panel4.Height = waheight
                    Panel4.Top = Panel2.Height + Panel1.Height
                    Panel4.Left = 0
                ElseIf currentviewcam = 4 Then
                    Panel4.Width = wawidth
                    Panel4.Height = waheight
                    Panel4.Top = 0
                    Panel4.Left = 0
                    wawidth = Panel6.Width
                    waheight = Panel6.Height / 3
                    Panel1.Parent = Panel6
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    Panel2.Parent = Panel6
                    Panel2.Width = wawidth
                    Panel2.Height = waheight
                    Panel2.Top = Panel1.Height
                    Panel2.Left = 0
                    Panel3.Parent = Panel6
                    Panel3.Width = wawidth
                    Panel3.Height = waheight
                    Panel3.Top = Panel2.Height + Panel1.Height
                    Panel3.Left = 0
                End If

                Panel1.Visible = True
                Panel2.Visible = True
                Panel3.Visible = True
                Panel4.Visible = True
            End If

        End If
        ' Grid mode overlays: each lbrec label sits at its tile's top-left corner, and each lbdemo
        ' label is centred within its tile. For example, a 400x300 tile with a 100x20 label puts
        ' the label at (150,140) from the tile's origin.
        If viewstyle = 1 Then
            lbrec1.Left = Panel1.Left
            lbrec1.Top = Panel1.Top
            lbrec2.Left = Panel2.Left
            lbrec2.Top = Panel2.Top
            lbrec3.Left = Panel3.Left
            lbrec3.Top = Panel3.Top
            lbrec4.Left = Panel4.Left
            lbrec4.Top = Panel4.Top

            lbdemo1.Left = (Panel1.Width - lbdemo1.Width) / 2
            lbdemo1.Top = (Panel1.Height - lbdemo1.Height) / 2
            ' The tile's origin offset is added only for tiles that do not start at 0 on that
            ' axis. lbdemo1 needs no offset because Panel1 is always at (0,0) in grid mode.
            lbdemo2.Left = lbrec2.Left + (Panel2.Width - lbdemo2.Width) / 2
            lbdemo2.Top = (Panel2.Height - lbdemo2.Height) / 2
            lbdemo3.Left = (Panel3.Width - lbdemo3.Width) / 2
            lbdemo3.Top = lbrec3.Top + (Panel3.Height - lbdemo3.Height) / 2
            ' In the four-tile grid Panel4.Left equals Panel2.Left, which is why lbrec2.Left
            ' serves as the offset here. Panel4 shares Panel3's row, so its top is copied from
            ' lbdemo3.
            lbdemo4.Left = lbrec2.Left + (Panel4.Width - lbdemo4.Width) / 2
            lbdemo4.Top = lbdemo3.Top
        Else
            ' Strip mode overlays: lbdemo1 is centred over the whole of Panel5, not just the main
            ' area.
            lbrec1.Left = 0
            lbrec1.Top = 0
            lbdemo1.Left = (Panel5.Width - lbdemo1.Width) / 2
            lbdemo1.Top = (Panel5.Height - lbdemo1.Height) / 2

            ' The lb1rec labels mark the top of each strip slot. For example, a 600-pixel-tall
            ' Panel6 puts them at tops 0, 200 and 400.
            lb1rec1.Left = 0
            lb1rec1.Top = 0
            lb1rec2.Left = 0
            lb1rec2.Top = Panel6.Height / 3
            lb1rec3.Left = 0
            lb1rec3.Top = Panel6.Height / 3 * 2

            ' The lb1demo tops are placed at 1/2, 3/2 and 5/2 of a slot height, which is the
            ' vertical middle of each slot. With Panel6 600 tall that gives 100, 300 and 500. The
            ' label height is not subtracted, so each label's top edge sits on the slot's centre
            ' line. All three use lb1demo1's width for horizontal centring.
            lb1demo1.Left = (Panel6.Width - lb1demo1.Width) / 2
            lb1demo1.Top = (Panel6.Height / 3) / 2
            lb1demo2.Left = (Panel6.Width - lb1demo1.Width) / 2
            lb1demo2.Top = (Panel6.Height / 3) * 3 / 2
            lb1demo3.Left = (Panel6.Width - lb1demo1.Width) / 2
            lb1demo3.Top = (Panel6.Height / 3) * 5 / 2

        End If
        ' The tiles may have been re-parented or resized above, so the demo labels are brought to
        ' the front again to draw over them. Labels are then made visible according to the camera
        ' count.
        If dmv Then

            lbdemo1.BringToFront()
            lbdemo2.BringToFront()
            lbdemo3.BringToFront()
            lbdemo4.BringToFront()

            lb1demo1.BringToFront()
            lb1demo2.BringToFront()
            lb1demo3.BringToFront()
            If viewstyle = 1 Then
                ' Grid mode: one lbdemo label is turned on for each laid-out tile, up to the
                ' count.
                If ListBox1.Items.Count = 1 Then
                    lbdemo1.Visible = True
                ElseIf ListBox1.Items.Count = 2 Then
                    lbdemo1.Visible = True
                    lbdemo2.Visible = True
                ElseIf ListBox1.Items.Count = 3 Then
                    lbdemo1.Visible = True
                    lbdemo2.Visible = True
                    lbdemo3.Visible = True
                ElseIf ListBox1.Items.Count = 4 Then
                    lbdemo1.Visible = True
                    lbdemo2.Visible = True
                    lbdemo3.Visible = True
                    lbdemo4.Visible = True
                End If
                ' The strip's labels belong to the other mode and are hidden while the grid is in
                ' use.
                lb1demo1.Visible = False
                lb1demo2.Visible = False
                lb1demo3.Visible = False
            Else
                ' Strip mode: lbdemo1 covers the main tile and one lb1demo label is turned on per
                ' occupied strip slot. For example, three cameras show lbdemo1, lb1demo1 and
                ' lb1demo2.
                If ListBox1.Items.Count = 1 Then
                    lbdemo1.Visible = True
                ElseIf ListBox1.Items.Count = 2 Then
                    lbdemo1.Visible = True
                    lb1demo1.Visible = True
                ElseIf ListBox1.Items.Count = 3 Then
                    lbdemo1.Visible = True
                    lb1demo1.Visible = True
                    lb1demo2.Visible = True
                ElseIf ListBox1.Items.Count = 4 Then
                    lbdemo1.Visible = True
                    lb1demo1.Visible = True
                    lb1demo2.Visible = True
                    lb1demo3.Visible = True
                End If
                ' The grid-only labels for tiles 2 to 4 are hidden, because those tiles live in
                ' the strip in this mode.
                lbdemo2.Visible = False
                lbdemo3.Visible = False
                lbdemo4.Visible = False
            End If
           

            
        End If
    End Sub
    

End Class
