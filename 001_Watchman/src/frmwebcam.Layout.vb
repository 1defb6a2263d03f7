' Lays out up to four camera panels and their overlay labels for the number of entries in
' ListBox1. adjus reparents Panel1–Panel4 into the main area Panel5 and hides them, then sizes and
' shows them. With viewstyle 1 they form a grid; otherwise one featured panel, picked by
' currentviewcam, fills Panel5 beside a strip of thumbnails in Panel6. adjus then places the
' lbrec/lbdemo overlays and ends by calling adjuscaption. adjuscaption reads each panel's Visible
' and Parent to choose and position a caption, and marks recording from recordingon and the t3c
' checkboxes. wawidth and waheight are shared scratch for the current tile size.
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Data.SqlClient
Imports NAudio.Wave
Imports System.Security.Permissions
Imports NAudio
Imports System.Drawing
Partial Public Class frmwebcam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole layout on every call rather than adjusting the previous one. Every branch
    ''' keys on ListBox1.Items.Count. A count of zero or above four matches no branch, so all four
    ''' panels stay hidden, and wawidth/waheight keep the values set at the top.
    ''' </summary>
    Private Sub adjus()
        waheight = PictureBox2.Top
        wawidth = Me.Width
        ' Right-aligned chain measured from PictureBox2.Width: Label2 sits 10 px in from that
        ' edge, Label1 10 px left of Label2, Button7 10 px left of Label1, and Button6 2 px left
        ' of Button7. Each Left reads the one set before it, so the order matters. Example: width
        ' 800 and Label2 width 60 give Label2.Left 730; with Label1 width 50, Label1.Left is 670.
        Label2.Top = PictureBox2.Top + 5
        Label2.Left = PictureBox2.Width - Label2.Width - 10
        Label1.Top = PictureBox2.Top + 5
        Label1.Left = Label2.Left - Label1.Width - 10
        Button7.Top = PictureBox2.Top + 2
        Button7.Left = Label1.Left - Button7.Width - 10
        Button6.Top = PictureBox2.Top + 2
        Button6.Left = Button7.Left - Button6.Width - 2
        ' The li controls share the same 5 px offset below PictureBox2's top as the two labels.
        li.Top = PictureBox2.Top + 5
        li1.Top = PictureBox2.Top + 5
        li2.Top = PictureBox2.Top + 5
        li3.Top = PictureBox2.Top + 5
        li4.Top = PictureBox2.Top + 5
        li5.Top = PictureBox2.Top + 5
        li6.Top = PictureBox2.Top + 5
        li7.Top = PictureBox2.Top + 5
        ' Each call first moves every panel back into Panel5 and hides it. This undoes any move
        ' into the Panel6 strip from an earlier call with another count or currentviewcam. The
        ' branches below then decide which panels go back to Panel6 and which become visible.
        Panel1.Parent = Panel5
        Panel2.Parent = Panel5
        Panel3.Parent = Panel5
        Panel4.Parent = Panel5
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        ' viewstyle 1 is a plain grid and never uses the thumbnail strip. Every other viewstyle
        ' value takes the featured-panel branch.
        If Me.viewstyle = 1 Then
            Panel6.Visible = False
            If Me.ListBox1.Items.Count = 1 Then
                ' One camera: Panel1 fills Panel5. The unused panels are parked at the origin but
                ' stay hidden.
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
            ElseIf Me.ListBox1.Items.Count = 2 Then
                ' The / operator yields a Double, which is rounded when stored in the Integer
                ' Width (VB rounds halves to even). Example: Panel5 width 801 gives 400.5, stored
                ' as 400. Panel2.Left is taken from Panel1.Width so the two halves meet with no
                ' gap.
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
            ElseIf Me.ListBox1.Items.Count = 3 Then
                ' Three cameras use three quadrants of a 2x2 grid: top-left, top-right and
                ' bottom-left. The bottom-right quadrant is left empty because Panel4 stays
                ' hidden.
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
            ElseIf Me.ListBox1.Items.Count = 4 Then
                ' Four cameras fill the 2x2 grid, with Panel4 at (Panel1.Width, Panel1.Height).
                ' Example: Panel5 800x600 gives four 400x300 tiles, and Panel4 sits at (400,300).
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
            ' Featured layout. With one camera the thumbnail strip is hidden and Panel1 fills
            ' Panel5.
            If Me.ListBox1.Items.Count = 1 Then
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
            ElseIf Me.ListBox1.Items.Count = 2 Then
                ' Two cameras: the featured tile gets Panel5's width minus the strip width. The
                ' other panel moves into Panel6's top third, at coordinates relative to Panel6.
                ' Example: Panel5 1000x600 and Panel6 200x600 give an 800x600 main tile and a
                ' 200x200 thumbnail.
                Panel6.Visible = True
                wawidth = Panel5.Width - Panel6.Width
                waheight = Panel5.Height
                ' Here any currentviewcam other than 1 features Panel2.
                If Me.currentviewcam = 1 Then
                    Panel1.Parent = Panel5
                    Panel1.Width = wawidth
                    Panel1.Height = waheight
                    Panel1.Top = 0
                    Panel1.Left = 0
                    Panel2.Parent = Panel6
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
            ElseIf Me.ListBox1.Items.Count = 3 Then
                ' Three cameras: the panel chosen by currentviewcam stays in Panel5 at full
                ' featured size. The other two stack in Panel6 in ascending camera order, each one
                ' third of Panel6's height. If currentviewcam is not 1–3, no panel is resized
                ' here, yet all three are still made visible with their earlier geometry.
                Panel6.Visible = True
                wawidth = Panel5.Width - Panel6.Width
                waheight = Panel5.Height
                If Me.currentviewcam = 1 Then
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
                ElseIf Me.currentviewcam = 2 Then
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
                ElseIf Me.currentviewcam = 3 Then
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
                ' Panel4 is unused with three cameras and remains hidden in Panel5.
                Panel4.Top = 0
                Panel4.Left = 0
                Panel1.Visible = True
                Panel2.Visible = True
                Panel3.Visible = True
            ElseIf Me.ListBox1.Items.Count = 4 Then
                ' Four cameras: the three non-featured panels fill Panel6's thirds exactly. Each
                ' Top is the sum of the heights above it. Example: Panel6 height 600 puts the
                ' thumbnails at 0, 200 and 400.
                Panel6.Visible = True
                wawidth = Panel5.Width - Panel6.Width
                waheight = Panel5.Height
                If Me.currentviewcam = 1 Then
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
                    Panel4.Top = Panel2.Height + Panel3.Height
                    Panel4.Left = 0
                ElseIf Me.currentviewcam = 2 Then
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
                ElseIf Me.currentviewcam = 3 Then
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
                ElseIf Me.currentviewcam = 4 Then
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
        ' Overlay pass. In the grid, each lbrec label is pinned to its panel's corner and each
        ' lbdemo label is centred in its tile. lbdemo2 and lbdemo4 are shifted right by
        ' lbrec2.Left, which equals Panel2.Left. lbdemo3 is shifted down by lbrec3.Top, and
        ' lbdemo4 reuses that Top to land in the bottom-right tile. Example: 400x300 tiles and a
        ' 100x20 label put lbdemo1 at (150,140) and lbdemo2 at (550,140).
        If Me.viewstyle = 1 Then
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
            lbdemo2.Left = lbrec2.Left + (Panel2.Width - lbdemo2.Width) / 2
            lbdemo2.Top = (Panel2.Height - lbdemo2.Height) / 2
            lbdemo3.Left = (Panel3.Width - lbdemo3.Width) / 2
            lbdemo3.Top = lbrec3.Top + (Panel3.Height - lbdemo3.Height) / 2
            lbdemo4.Left = lbrec2.Left + (Panel4.Width - lbdemo4.Width) / 2
            lbdemo4.Top = lbdemo3.Top
        Else
            ' Featured layout: only lbdemo1 covers the main tile. It is centred horizontally on
            ' the width of the panel selected by currentviewcam, and vertically on Panel5's
            ' height, which the featured panel shares.
            lbrec1.Left = 0
            lbrec1.Top = 0
            If Me.currentviewcam = 1 Then
                lbdemo1.Left = (Panel1.Width - lbdemo1.Width) / 2
            ElseIf Me.currentviewcam = 2 Then
                lbdemo1.Left = (Panel2.Width - lbdemo1.Width) / 2
            ElseIf Me.currentviewcam = 3 Then
                lbdemo1.Left = (Panel3.Width - lbdemo1.Width) / 2
            ElseIf Me.currentviewcam = 4 Then
                lbdemo1.Left = (Panel4.Width - lbdemo1.Width) / 2
            End If
            lbdemo1.Top = (Panel5.Height - lbdemo1.Height) / 2


            ' Strip overlays: each lb1rec label marks the top of one third of Panel6. The lb1demo
            ' labels sit at the middle of each third, at heights H/6, H/2 and 5H/6. Example: H 600
            ' gives Tops of 100, 300 and 500. All three are centred using lb1demo1's width.
            lb1rec1.Left = 0
            lb1rec1.Top = 0
            lb1rec2.Left = 0
            lb1rec2.Top = Panel6.Height / 3
            lb1rec3.Left = 0
            lb1rec3.Top = Panel6.Height / 3 * 2
            lb1demo1.Left = (Panel6.Width - lb1demo1.Width) / 2
            lb1demo1.Top = Panel6.Height / 3 / 2
            lb1demo2.Left = (Panel6.Width - lb1demo1.Width) / 2
            lb1demo2.Top = Panel6.Height / 3 * 3 / 2
            lb1demo3.Left = (Panel6.Width - lb1demo1.Width) / 2
            lb1demo3.Top = Panel6.Height / 3 * 5 / 2
        End If
        ' When dmv is set, every demo overlay is raised above the panels and hidden, then shown
        ' again only over occupied tiles. In the grid that is lbdemo1..N for N cameras. In the
        ' featured layout it is lbdemo1 plus one lb1demo label per thumbnail (N−1 of them). When
        ' dmv is false, overlay visibility is left as it was.
        If dmv = True Then
            lbdemo1.BringToFront()
            lbdemo2.BringToFront()
            lbdemo3.BringToFront()
            lbdemo4.BringToFront()
            lb1demo1.BringToFront()
            lb1demo2.BringToFront()
            lb1demo3.BringToFront()
            lbdemo1.Visible = False
            lbdemo2.Visible = False
            lbdemo3.Visible = False
            lbdemo4.Visible = False
            lb1demo1.Visible = False
            lb1demo2.Visible = False
            lb1demo3.Visible = False

            If Me.viewstyle = 1 Then
                If Me.ListBox1.Items.Count = 1 Then
                    lbdemo1.Visible = True
                ElseIf Me.ListBox1.Items.Count = 2 Then
                    lbdemo1.Visible = True
                    lbdemo2.Visible = True
                ElseIf Me.ListBox1.Items.Count = 3 Then
                    lbdemo1.Visible = True
                    lbdemo2.Visible = True
                    lbdemo3.Visible = True
                ElseIf Me.ListBox1.Items.Count = 4 Then
                    lbdemo1.Visible = True
                    lbdemo2.Visible = True
                    lbdemo3.Visible = True
                    lbdemo4.Visible = True

                End If
                lb1demo1.Visible = False
                lb1demo2.Visible = False
                lb1demo3.Visible = False
            Else
                If Me.ListBox1.Items.Count = 1 Then
                    lbdemo1.Visible = True
                ElseIf Me.ListBox1.Items.Count = 2 Then
                    lbdemo1.Visible = True
                    lb1demo1.Visible = True
                ElseIf Me.ListBox1.Items.Count = 3 Then
                    lbdemo1.Visible = True
                    lb1demo1.Visible = True
                    lb1demo2.Visible = True
                ElseIf Me.ListBox1.Items.Count = 4 Then
                    lbdemo1.Visible = True
                    lb1demo1.Visible = True
                    lb1demo2.Visible = True
                    lb1demo3.Visible = True

                End If

                lbdemo2.Visible = False
                lbdemo3.Visible = False
                lbdemo4.Visible = False

            End If
        End If
        ' Captions read the Visible and Parent values set above, so this call has to come after
        ' the panel layout.
        adjuscaption()
    End Sub
  
    ''' <summary>
    ''' Every caption is hidden and raised, then one caption is shown per visible panel. The lbcamN
    ''' label is used when the panel's parent is Panel5, and the lbcamNa label otherwise, which here
    ''' means the panel sits in the Panel6 strip. The caption takes the panel's Left/Top, which are
    ''' relative to the panel's own parent.
    ''' </summary>
    Private Sub adjuscaption()
        lbcam1.Visible = False
        lbcam2.Visible = False
        lbcam3.Visible = False
        lbcam4.Visible = False
        lbcam1a.Visible = False
        lbcam2a.Visible = False
        lbcam3a.Visible = False
        lbcam4a.Visible = False

        lbcam1.BringToFront()
        lbcam2.BringToFront()
        lbcam3.BringToFront()
        lbcam4.BringToFront()
        lbcam1a.BringToFront()
        lbcam2a.BringToFront()
        lbcam3a.BringToFront()
        lbcam4a.BringToFront()

        If Panel1.Visible = True Then
            ' The parent test compares against the literal name "Panel5", so renaming that
            ' container in the designer would send every caption to the 'a' label set.
            If Panel1.Parent.Name = "Panel5" Then
                lbcam1.Left = Panel1.Left
                lbcam1.Top = Panel1.Top
                lbcam1.Visible = True

                ' A caption turns red with "[Rec]" only while recordingon is true and either t3c6
                ' or the camera's own checkbox is checked: t3c7 for camera 1, t3c8 for 2, t3c9 for
                ' 3 and t3c10 for 4. t3c6 therefore marks every camera at once. In all other cases
                ' the caption is plain white.
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c7.Checked = True Then
                        lbcam1.Text = "CAM 1 [Rec]"
                        lbcam1.ForeColor = Color.Red
                    Else
                        lbcam1.Text = "CAM 1"
                        lbcam1.ForeColor = Color.White
                    End If
                Else
                    lbcam1.Text = "CAM 1"
                    lbcam1.ForeColor = Color.White
                End If
               
            Else
                ' Thumbnail caption for camera 1: the same recording rule as the main caption,
                ' applied to lbcam1a.
                lbcam1a.Left = Panel1.Left
                lbcam1a.Top = Panel1.Top
                lbcam1a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c7.Checked = True Then
                        lbcam1a.Text = "CAM 1 [Rec]"
                        lbcam1a.ForeColor = Color.Red
                    Else
                        lbcam1a.Text = "CAM 1"
                        lbcam1a.ForeColor = Color.White
                    End If
                Else
                    lbcam1a.Text = "CAM 1"
                    lbcam1a.ForeColor = Color.White
                End If
            End If
        End If
        ' Camera 2 follows the same pattern, with t3c8 as its own recording checkbox.
        If Panel2.Visible = True Then
            If Panel2.Parent.Name = "Panel5" Then
                lbcam2.Left = Panel2.Left
                lbcam2.Top = Panel2.Top
                lbcam2.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c8.Checked = True Then
                        lbcam2.Text = "CAM 2 [Rec]"
                        lbcam2.ForeColor = Color.Red
                    Else
                        lbcam2.Text = "CAM 2"
                        lbcam2.ForeColor = Color.White
                    End If
                Else
                    lbcam2.Text = "CAM 2"
                    lbcam2.ForeColor = Color.White
                End If
            Else
                lbcam2a.Left = Panel2.Left
                lbcam2a.Top = Panel2.Top
                lbcam2a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c8.Checked = True Then
                        lbcam2a.Text = "CAM 2 [Rec]"
                        lbcam2a.ForeColor = Color.Red
                    Else
                        lbcam2a.Text = "CAM 2"
                        lbcam2a.ForeColor = Color.White
                    End If
                Else
                    lbcam2a.Text = "CAM 2"
                    lbcam2a.ForeColor = Color.White
                End If
            End If
        End If
        ' Camera 3 follows the same pattern, checking t3c9 alongside t3c6.
        If Panel3.Visible = True Then
            If Panel3.Parent.Name = "Panel5" Then
                lbcam3.Left = Panel3.Left
                lbcam3.Top = Panel3.Top
                lbcam3.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c9.Checked = True Then
                        lbcam3.Text = "CAM 3 [Rec]"
                        lbcam3.ForeColor = Color.Red
                    Else
                        lbcam3.Text = "CAM 3"
                        lbcam3.ForeColor = Color.White
                    End If
                Else
                    lbcam3.Text = "CAM 3"
                    lbcam3.ForeColor = Color.White
                End If
            Else
                lbcam3a.Left = Panel3.Left
                lbcam3a.Top = Panel3.Top
                lbcam3a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c9.Checked = True Then
                        lbcam3a.Text = "CAM 3 [Rec]"
                        lbcam3a.ForeColor = Color.Red
                    Else
                        lbcam3a.Text = "CAM 3"
                        lbcam3a.ForeColor = Color.White
                    End If
                Else
                    lbcam3a.Text = "CAM 3"
                    lbcam3a.ForeColor = Color.White
                End If
            End If
        End If
       
        ' Panel4 is visible only when ListBox1 has four entries, so this caption appears only in
        ' that layout. Its own checkbox is t3c10.
        If Panel4.Visible = True Then
            If Panel4.Parent.Name = "Panel5" Then
                lbcam4.Left = Panel4.Left
                lbcam4.Top = Panel4.Top
                lbcam4.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c10.Checked = True Then
                        lbcam4.Text = "CAM 4 [Rec]"
                        lbcam4.ForeColor = Color.Red
                    Else
                        lbcam4.Text = "CAM 4"
                        lbcam4.ForeColor = Color.White
                    End If
                Else
                    lbcam4.Text = "CAM 4"
                    lbcam4.ForeColor = Color.White
                End If
            Else
                lbcam4a.Left = Panel4.Left
                lbcam4a.Top = Panel4.Top
                lbcam4a.Visible = True
                If recordingon = True Then
                    If t3c6.Checked = True Or t3c10.Checked = True Then
                        lbcam4a.Text = "CAM 4 [Rec]"
                        lbcam4a.ForeColor = Color.Red
                    Else
                        lbcam4a.Text = "CAM 4"
                        lbcam4a.ForeColor = Color.White
                    End If
                Else
                    lbcam4a.Text = "CAM 4"
                    lbcam4a.ForeColor = Color.White
                End If
            End If
        End If
    End Sub
End Class
