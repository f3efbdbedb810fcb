''' <summary>
''' Runs a side-scrolling action game inside one blocking loop started by Button1's click. Each pass
''' of the loop reads the flags set by the key handlers, moves the hero, resolves swipes and enemy
''' contact, scrolls the world, draws every layer into one off-screen bitmap and copies that bitmap
''' to the panel. Application.DoEvents inside the loop lets key events and timeGame ticks run
''' between frames, so input arrives through the shared Boolean fields, and a round ends when either
''' the win check or timeGame_Tick clears timeGame.Enabled. frmGame_Load has to run first, because
''' it creates the Graphics objects and sound URLs the loop uses. fCollision serves both swipe and
''' body-contact tests, and its answer depends on the shared blnCheckSwipe flag.
''' </summary>
Public Class frmGame
    ''' <summary>
    ''' graGame paints the panel on screen. The other Graphics assigned in frmGame_Load are each
    ''' created over bmpBuffer, so every layer draws into the same buffer but keeps its own
    ''' transform, which lets the background and grass layers scroll by different amounts.
    ''' </summary>
    Dim graGame As Graphics
    Dim graBG As Graphics
    Dim graTree As Graphics
    Dim graGrassBack As Graphics
    Dim graGrass As Graphics
    Dim graGrassFront As Graphics
    Dim graStone As Graphics
    Dim graHero As Graphics
    Dim graMushroom As Graphics
    Dim graLlama As Graphics
    Dim graBullet As Graphics
    Dim graProjectile As Graphics

    ''' <summary>
    ''' Sized to the panel in frmGame_Load; a whole frame is composed here and then copied to the
    ''' panel in one call, so partly drawn frames are not seen.
    ''' </summary>
    Dim bmpBuffer As Bitmap
    ''' <summary>
    ''' These bitmaps load when the form is constructed, from a path relative to the process's
    ''' current directory; a missing file raises an exception during construction.
    ''' </summary>
    Dim bmpBG As New Bitmap("../Images/Background.png")
    Dim bmpTree As New Bitmap("../Images/Tree.png")
    Dim bmpGrassBack As New Bitmap("../Images/Grass-Back.png")
    Dim bmpGrass As New Bitmap("../Images/Grass.png")
    Dim bmpWalkWay As New Bitmap("../Images/WalkWay.png")
    Dim bmpGrassFront As New Bitmap("../Images/Grass-Front.png")
    Dim bmpStone As New Bitmap("../Images/Stone.png")
    Dim bmpHero As New Bitmap("../Images/bear.png")
    Dim bmpMushroom As New Bitmap("../Images/shroom.png")
    Dim bmpLlama As New Bitmap("../Images/Llama.png")
    Dim bmpProjectile As New Bitmap("../Images/Projectile.png")

    ''' <summary>
    ''' In frmGame_Load this value loses its last seven characters (the length of "Release") and
    ''' gains "Sounds\", so a startup folder such as ...\bin\Release becomes ...\bin\Sounds\; sounds
    ''' resolve correctly only when the startup folder name is that long.
    ''' </summary>
    Dim cstrSoundPath As String = Application.StartupPath

    ''' <summary>
    ''' The key handlers set these flags and the game loop reads and clears them. blnJumpLeft and
    ''' blnAttackLeft record facing during jumps and swings, blnDamage marks the knock-back state in
    ''' which movement keys and contact damage are ignored, and blnCheckSwipe switches fCollision
    ''' into swipe mode.
    ''' </summary>
    Dim blnAtk As Boolean = False, blnWalkRight As Boolean = False, blnWalkLeft As Boolean = False, _
        blnJump As Boolean = False, blnJumpLeft As Boolean = False, blnAttack As Boolean = False, _
        blnCheckSwipe As Boolean = False, blnDamage As Boolean = False, blnAttackLeft As Boolean = False
    ''' <summary>
    ''' cshtPlane is the ground line Y. clngLvlDist is the scroll distance for a round and grows 15%
    ''' after each one: 8000, 9200, 10580 ... 28144, then 32366 after the tenth, and on from there
    ''' when the rounds start again.
    ''' </summary>
    Dim cshtPlane As Short = 275, cshtBackPlane As Short = cshtPlane + 15, clngLvlDist As Long = 8000
    Dim cintWalkDist As Short = 0, cshtRound As Short = 1
    ''' <summary>
    ''' intTimer counts timeGame ticks and intTimeLimit is the tick budget for a round. Both the
    ''' label and the win bonus use limit minus timer, and the limit grows by 15% each round: 2000,
    ''' 2300, 2645, then 3042 once 3041.75 is rounded for the Integer.
    ''' </summary>
    Dim intTimer As Integer, intTimeLimit As Integer = 2000

    ''' <summary>
    ''' Created once with the form; Ending is recreated before showing if it has been closed, and
    ''' dead is shown when the hero's HP falls to zero.
    ''' </summary>
    Dim Paused As New Splash
    Dim Ending As New frmEnding
    Dim dead As New death

    ''' <summary>
    ''' Sets flags only; the game loop acts on them on its next frame. SuppressKeyPress stops the
    ''' key from going on to a KeyPress event.
    ''' </summary>
    Private Sub frmGame_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        e.SuppressKeyPress = True
        If e.KeyCode = Keys.Right Then
            blnWalkRight = True
        ElseIf e.KeyCode = Keys.Left Then
            blnWalkLeft = True
        End If

        ' Up is ignored while a jump is in progress, so key repeat cannot restart the arc in
        ' mid-air.
        If e.KeyCode = Keys.Up And Not blnJump Then
            blnJump = True
        End If

        ' Space has no guard, so pressing it during a swing just keeps blnAttack True; the loop
        ' clears it when the swing's last frame is reached or the hero is hit.
        If e.KeyCode = Keys.Space Then
            blnAttack = True
        End If
    End Sub

    ''' <summary>
    ''' Only the walk flags are released here. Jump and attack are one-shot flags that the loop
    ''' clears on landing or at the end of a swing.
    ''' </summary>
    Private Sub frmGame_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Right Then
            blnWalkRight = False
        End If
        If e.KeyCode = Keys.Left Then
            blnWalkLeft = False
        End If
    End Sub

    ''' <summary>
    ''' Seeds Rnd from the system timer, so tree, stone and enemy placement differ between runs.
    ''' </summary>
    Private Sub frmGame_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Randomize()

        'set canvas
        graGame = pnlGame.CreateGraphics
        ' Passing graGame gives the buffer the panel's resolution. The size is taken once, so the
        ' buffer does not follow later panel size changes.
        bmpBuffer = New Bitmap(pnlGame.Width, pnlGame.Height, graGame)
        graBG = Graphics.FromImage(bmpBuffer)
        graTree = Graphics.FromImage(bmpBuffer)
        graGrassBack = Graphics.FromImage(bmpBuffer)
        graGrass = Graphics.FromImage(bmpBuffer)
        graGrassFront = Graphics.FromImage(bmpBuffer)
        graStone = Graphics.FromImage(bmpBuffer)
        graHero = Graphics.FromImage(bmpBuffer)
        graMushroom = Graphics.FromImage(bmpBuffer)
        graLlama = Graphics.FromImage(bmpBuffer)
        graProjectile = Graphics.FromImage(bmpBuffer)

        'set bitmaps
        bmpTree.MakeTransparent(Color.FromArgb(0, 255, 0))
        ' Every pixel that exactly matches the key colour becomes transparent: pure green for most
        ' images, white for Grass-Back and the projectile, and magenta for the llama. Art pixels
        ' of that exact colour disappear too.
        bmpStone.MakeTransparent(Color.FromArgb(0, 255, 0))
        bmpGrass.MakeTransparent(Color.FromArgb(0, 255, 0))
        bmpGrassFront.MakeTransparent(Color.FromArgb(0, 255, 0))
        bmpGrassBack.MakeTransparent(Color.FromArgb(255, 255, 255))
        bmpMushroom.MakeTransparent(Color.FromArgb(0, 255, 0))
        bmpLlama.MakeTransparent(Color.FromArgb(255, 0, 255))
        bmpHero.MakeTransparent(Color.FromArgb(0, 255, 0))
        bmpProjectile.MakeTransparent(Color.FromArgb(255, 255, 255))

        ' set sound objects
        cstrSoundPath = cstrSoundPath.Substring(0, cstrSoundPath.Length - "Release".Length)
        cstrSoundPath += "Sounds\"
        'file paths
        wmpHeroAtk0.URL = cstrSoundPath & "HeroAttack.wav"
        ' Each effect gets two or three players loaded with the same file, so the game loop can
        ' start a copy that is not already playing instead of cutting one off; see its playState
        ' checks.
        wmpHeroAtk1.URL = cstrSoundPath & "HeroAttack.wav"
        wmpHeroAtk2.URL = cstrSoundPath & "HeroAttack.wav"
        wmpHeroDeath.URL = cstrSoundPath & "HeroDeath.wav"
        wmpHeroHurt0.URL = cstrSoundPath & "HeroHurt1.wav"
        wmpHeroHurt1.URL = cstrSoundPath & "HeroHurt1.wav"

        wmpMushAtk0.URL = cstrSoundPath & "MushroomAttack.wav"
        wmpMushAtk1.URL = cstrSoundPath & "MushroomAttack.wav"
        wmpMushAtk2.URL = cstrSoundPath & "MushroomAttack.wav"


        wmpLlamaAtk0.URL = cstrSoundPath & "LlamaAttack.wav"
        wmpLlamaAtk1.URL = cstrSoundPath & "LlamaAttack.wav"
        wmpLlamaAtk2.URL = cstrSoundPath & "LlamaAttack.wav"

        wmpEnemyHurt0.URL = cstrSoundPath & "EnemyHurt.wav"
        wmpEnemyHurt1.URL = cstrSoundPath & "EnemyHurt.wav"

        wmpForest.URL = cstrSoundPath & "Forest.mp3"
        wmpMusic.URL = cstrSoundPath & "Overworld.wav"

        'ensure all are set to stop
        wmpHeroAtk0.Ctlcontrols.stop()
        ' By default the player control starts playing as soon as its URL is set, so each one is
        ' stopped here until the game loop asks for it.
        wmpHeroAtk1.Ctlcontrols.stop()
        wmpHeroAtk2.Ctlcontrols.stop()
        wmpHeroDeath.Ctlcontrols.stop()
        wmpHeroHurt0.Ctlcontrols.stop()
        wmpHeroHurt1.Ctlcontrols.stop()

        wmpMushAtk0.Ctlcontrols.stop()
        wmpMushAtk1.Ctlcontrols.stop()
        wmpMushAtk2.Ctlcontrols.stop()

        wmpLlamaAtk0.Ctlcontrols.stop()
        wmpLlamaAtk1.Ctlcontrols.stop()
        wmpLlamaAtk2.Ctlcontrols.stop()

        wmpEnemyHurt0.Ctlcontrols.stop()
        wmpEnemyHurt1.Ctlcontrols.stop()

        wmpForest.Ctlcontrols.stop()
        wmpMusic.Ctlcontrols.stop()

        ' Volumes are on the player's 0 to 100 scale; the hurt, death, enemy-hurt and llama
        ' players keep their default level.
        wmpHeroAtk0.settings.volume = 35
        wmpHeroAtk1.settings.volume = 35
        wmpHeroAtk2.settings.volume = 35

        wmpMushAtk0.settings.volume = 40
        wmpMushAtk1.settings.volume = 40
        wmpMushAtk2.settings.volume = 40

        wmpForest.settings.volume = 16
        wmpMusic.settings.volume = 50
    End Sub

    ''' <summary>
    ''' The whole game runs inside this handler. An endless Do wraps ten rounds, and each round is a
    ''' While loop of frames that lasts as long as timeGame is enabled. The handler returns only
    ''' through the Exit Do on death or after the form has been closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' World pixels scrolled per frame while the hero pushes against the scroll line.
        Const cshtMoveDist As Short = 8
        Dim shtSbstrGrassPlane As Short = cshtPlane + 15
        Const cshtGrassFPlane As Short = 267, cshtGrassBPlane As Short = 250
        Const cshtGrassPosX As Short = 0
        ' Vertical positions of the three grass strips, set from the ground line (275) and the
        ' grass bitmap height so their tops sit 23 to 35 pixels below where a bitmap resting on
        ' the line would start; the walkway is drawn 13 pixels below strip one.
        Dim shtGrassPosY1 As Short = cshtPlane - bmpGrass.Height + 27
        Dim shtGrassPosY2 As Short = cshtPlane - bmpGrass.Height + 35
        Dim shtGrassPosY3 As Short = cshtPlane - bmpGrass.Height + 23
        Dim shtGrassW As Short = bmpGrass.Width, shtGrassH As Short = bmpGrass.Height
        Dim shtGrassX As Short = 0
        ' VB array bounds are upper indices, so an amount of 9 gives ten trees (0 to 9), and the
        ' stone arrays below hold three stones (0 to 2).
        Dim shtTreeAmount As Short = 9, shtTreeX(shtTreeAmount) As Short, shtTreeY(shtTreeAmount) As Short, shtTreeW As Short = bmpTree.Width, shtTreeH As Short = bmpTree.Height
        Const cshtStoneAmount As Short = 2
        ' Stones rest 5 pixels above the ground line, and every stone shares this Y.
        Dim shtStoneX(cshtStoneAmount) As Short, shtStoneY As Short = cshtPlane - bmpStone.Height - 5, shtStoneW As Short = bmpStone.Width, shtStoneH As Short = bmpStone.Height
        Dim shtHeroStep As Short = 8
        ' cshtBgW (600) is used as the off-screen right-hand X where stones and trees first appear
        ' and where they respawn.
        Const cshtBgW As Short = 600, cshtBGH As Short = 358
        ' bgx is half the panel width (600 / 2 = 300), and the scroll line is measured from it.
        Dim bgw As Short = bmpBG.Width, pnlW As Short = pnlGame.Width, bgx As Short = pnlW / 2

        Do
            Button1.Enabled = False
            Button1.Visible = False
            ' Focus moves to the form so arrow and Space keys raise the form's KeyDown rather than
            ' going to another control.
            Me.Focus()
            lblHealthBar.Visible = True
            lblHealthBorder.Visible = True
            lblTimer.Visible = True
            lblPoints.Visible = True
            lblHealth.Visible = True
            lblRound.Visible = True

            ' Locals declared in this body with an initializer or New are rebuilt each round: a
            ' fresh Hero, fresh enemy arrays and worldX of 0. Those declared without an
            ' initializer, such as point and timeMove, keep their value from the previous pass
            ' under VB rules, so the score builds up across rounds.
            For intRound As Integer = 1 To 10

                Dim worldX As Integer = 0


                ' lvl is set to 1 here every round, so each enemy and projectile array below has
                ' two slots, 0 and 1.
                Dim lvlX As Integer = 0, enemyKill As Integer = 0, lvl As Short = 1
                Dim health As Integer, point As Integer, lvlMusic As Short
                ' The hero's HP is copied into health at the start of each frame and compared
                ' after the frame to detect damage.
                Dim hero As New Hero



                'Instantiates enemies - outside random generator so they don't get relocated in every loop
                Dim mushroom(lvl) As Enemy, llama(lvl) As Enemy

                Dim aryMushX(lvl) As Short, aryMushY(lvl) As Short
                Dim aryLlamaX(lvl) As Short, aryLlamaY(lvl) As Short
                Dim aryLlamaLeft(lvl) As Boolean

                'Rate of movements - projectile
                Dim shtProjectileCells As Short = 7
                ' The projectile sheet is split into seven equal cells. The quotient is rounded
                ' into a Byte, so an image wider than about 1788 pixels would overflow it.
                Dim bytProjectileCellW As Byte = bmpProjectile.Width / shtProjectileCells
                Dim bytProjectileHalfW As Byte = bmpProjectile.Width / 2
                Dim shtProjectileX(lvl) As Short, shtProjectileY(lvl) As Short

                ''''''''''''
                'Randomizes enemy placements
                ''''''''''''
                'Random Enemy trees
                For k As Integer = 0 To shtTreeAmount
                    ' Trees start anywhere across the grass width, on a 30-pixel band whose bottom
                    ' is near the ground line.
                    shtTreeX(k) = Int(Rnd() * bmpGrass.Width)
                    shtTreeY(k) = Int(Rnd() * 30) + cshtPlane - 15 - bmpTree.Height
                Next

                'Random Enemy Stones
                For j As Integer = 0 To cshtStoneAmount
                    ' Stones start at X 600 or further right, off the visible area, and are
                    ' scrolled into view.
                    shtStoneX(j) = Int(Rnd() * bmpGrass.Width + cshtBgW)
                Next

                'Randomizes enemies per round
                For k As Integer = 0 To lvl
                    'make a mushroom - of the enemy shroom class
                    mushroom(k) = New Enemy
                    ' Each slot gets a fresh Enemy set up as a mushroom or a llama. The spawn
                    ' steps further down place a slot only when its Living is False.
                    mushroom(k).Mushroom()

                    llama(k) = New Enemy
                    llama(k).Llama()
                Next


                'setting up enemy AI
                Dim timeMove As Integer, myDelay As Integer
                ' timeChangeDist sets spawn odds: a roll of Rnd times this value spawns a mushroom
                ' below 0.66 and a llama below 1. In round 1 it is 40, giving about 1.65% and
                ' 0.85% per roll; in round 10 it is 4, giving 16.5% and 8.5%.
                Dim lvlDist As Integer = 40, randomizer As Double, timeChangeDist As Double = lvlDist / intRound
                ' jumpV is the frame count into the current arc, and jump is True while the hero
                ' is not rising; landing on a stone requires jump to be True.
                Dim jump As Boolean, jumpV As Integer, gravity As Double = 0.01, swipeHits As Boolean = False

                ' attackFrame counts frames of the current swing, and intDirection (-1, 0 or 1) is
                ' the direction the hero is pushed during knock-back.
                Dim attackFrame As Integer = 0, attack As Boolean = False, shtProjectileXX As Short = 0, intDirection As Integer = 0
                ' Knock-back ends after 50 frames or on landing, whichever comes first.
                Dim damageFrame As Byte


                ' Enables the tick that counts down the round. The While below runs until the win
                ' check or timeGame_Tick disables the timer.
                timeGame.Enabled = True

                While timeGame.Enabled = True
                    wmpMusic.settings.setMode("loop", True)
                    wmpForest.settings.setMode("loop", True)
                    wmpMusic.Ctlcontrols.play()
                    wmpForest.Ctlcontrols.play()

                    ' Snapshot of HP before this frame's hits. Any drop seen after drawing plays
                    ' the hurt sound, and the win bonus uses this value.
                    health = hero.HP

                    Dim shtEnemyMovement As Short
                    ' These are declared without initializers inside the loop, so they keep their
                    ' values from frame to frame, which the animation relies on. shtHeroMovement
                    ' is the sprite-sheet row: 0 walk right, 1 walk left, 2 jump right, 3 jump
                    ' left, 4 attack right and 5 attack left, each times hero.Height.
                    ' shtHeroXMovement is the column offset.
                    Dim shtHeroMovement As Short, shtHeroXMovement As Short, shtHeroYMovement As Short

                    ' Processes pending window messages, so KeyDown, KeyUp, timer ticks and a
                    ' close request run here, between frames.
                    Application.DoEvents()
                    If IsDisposed Then
                        ' The time-out closes the form from inside DoEvents, where the program's
                        ' own exit is lost, so it ends here.
                        Application.Exit()
                        Exit Do
                    End If
                    ' Frame counter; animations step when it is a multiple of 3, 5, 6, 12 or 20.
                    timeMove += 1

                    'Shows Movement
                    If blnDamage = False Then
                        ' Right is tested before Left, so holding both keys walks right.
                        If blnWalkRight Then
                            'move right
                            hero.X += shtHeroStep

                            'walking animation
                            If blnAttack = False Then
                                If blnJump = False Then
                                    ' Standing on the ground, walking right uses row 0; in a
                                    ' left-facing jump the row drops by one row height, from
                                    ' jump-left (3) to jump-right (2).
                                    shtHeroMovement = 0
                                ElseIf blnJumpLeft Then
                                    shtHeroMovement -= hero.Height
                                    blnJumpLeft = False
                                End If

                                ' Walking right makes the next swing face right.
                                blnAttackLeft = False

                                If (timeMove Mod 3 = 0) Then
                                    ' The column steps every third frame and wraps after reaching
                                    ' WalkFrames columns; with WalkFrames 3 and Width 40 it runs
                                    ' 0, 40, 80, 120 and then back to 0.
                                    If shtHeroXMovement >= hero.WalkFrames * hero.Width Then
                                        shtHeroXMovement = 0
                                    Else
                                        shtHeroXMovement += hero.Width
                                    End If
                                End If
                            ElseIf (blnAttack And blnAttackLeft) Then
                                ' Turning right during a left swing moves from row 5 to row 4.
                                shtHeroMovement -= hero.Height
                                blnAttackLeft = False
                            End If

                        ElseIf blnWalkLeft Then
                            'move left
                            hero.X -= shtHeroStep

                            'walking animation
                            If blnAttack = False Then
                                If blnJump = False Then
                                    ' Walking left on the ground uses row 1.
                                    shtHeroMovement = hero.Height
                                ElseIf blnJump = False Then
                                    shtHeroMovement += hero.Height
                                    blnJumpLeft = True
                                End If

                                If (timeMove Mod 3 = 0) Then
                                    If shtHeroXMovement >= hero.WalkFrames * hero.Width Then
                                        shtHeroXMovement = 0
                                    Else
                                        shtHeroXMovement += hero.Width
                                    End If
                                End If
                            ElseIf (blnAttack And blnAttackLeft = False) Then
                                ' Turning left during a right swing moves from row 4 to row 5.
                                shtHeroMovement += hero.Height
                                blnAttackLeft = True
                            End If
                        End If
                    End If

                    'ensure walking animation won't play if player is standing still
                    If (blnWalkRight = False And blnWalkLeft = False And blnJump = False And blnAttack = False) Then
                        ' Standing still shows the first column of the current row.
                        shtHeroXMovement = 0
                    End If

                    'Shows Jumping
                    If blnJump = True Then
                        jumpV += 1

                        'v = gt
                        Dim intVMovement As Integer = gravity * (jumpV ^ 2 - 600)
                        ' The vertical step is 0.01 times (jumpV squared minus 600), rounded:
                        ' jumpV 1 gives -6 (up), about 24 to 25 gives 0 at the apex, and 26 gives
                        ' 1 (down), with steps growing after that. Knock-back starts at 15, so its
                        ' first step is -3. The walk-off fall starts at 26, so it drops at once.
                        hero.Y += intVMovement

                        'Check player jump direction
                        If intVMovement >= 0 Then
                            ' A zero step counts as not rising, so a hero at the apex can already
                            ' land on a stone.
                            jump = True
                        Else
                            jump = False
                        End If

                        'Jumping animation
                        If ((shtHeroMovement > hero.Height - 10 And shtHeroMovement < hero.Height + 10) Or (shtHeroMovement > 3 * hero.Height - 10 And shtHeroMovement < 3 * hero.Height + 10)) Or blnWalkLeft Then
                            ' A left-facing row (1 or 3, within 10 pixels) or a held Left key
                            ' selects the jump-left row; otherwise the jump-right row is used.
                            blnJumpLeft = True
                            shtHeroMovement = 3 * hero.Height
                        Else
                            blnJumpLeft = False
                            shtHeroMovement = 2 * hero.Height
                        End If

                        If ((timeMove Mod 3 = 0) And blnAttack = False) Then
                            ' Jump columns advance every third frame and then hold on column
                            ' JumpFrames-2; landing switches to column JumpFrames-1.
                            If shtHeroXMovement >= hero.Width * (hero.JumpFrames - 2) Then
                                shtHeroXMovement = hero.Width * (hero.JumpFrames - 2)
                            Else
                                shtHeroXMovement += hero.Width
                            End If
                        End If
                    End If


                    If (blnAttack = True And blnDamage = False) Then

                        'Shows Attacking
                        If ((shtHeroMovement > hero.Height - 10 And shtHeroMovement < hero.Height + 10) Or (shtHeroMovement > 3 * hero.Height - 10 And shtHeroMovement < 3 * hero.Height + 10) Or (shtHeroMovement > 5 * hero.Height - 10 And shtHeroMovement < 5 * hero.Height + 10)) Then
                            blnAttackLeft = True
                        End If

                        If attackFrame = 0 Then
                            shtHeroXMovement = 0
                        End If

                        If blnAttackLeft Then
                            ' Left swing frames are Range pixels wider and extend to the left, so
                            ' on the first frame hero.X moves left by Range to keep the body in
                            ' place; the shift is undone when the swing ends.
                            shtHeroMovement = 5 * hero.Height
                            If attackFrame = 0 Then
                                hero.X -= hero.Range
                            End If
                        Else
                            shtHeroMovement = 4 * hero.Height
                        End If

                        attackFrame += 1
                        ' Every sixth frame the column moves by one wide frame (Width+Range) until
                        ' AttackFrames frames are done; then the swing ends, clearing the attack,
                        ' swipe and frame state.
                        If ((timeMove Mod 6 = 0)) Then
                            If shtHeroXMovement >= ((hero.Width + hero.Range) * hero.AttackFrames) Then
                                shtHeroXMovement = 0
                                blnAttack = False
                                swipeHits = False
                                attackFrame = 0
                                If blnAttackLeft Then
                                    hero.X += hero.Range
                                    shtHeroMovement = hero.Height
                                    blnAttackLeft = False
                                End If
                            Else
                                shtHeroXMovement += hero.Width + hero.Range

                                ' Starts the first attack player that is idle; when all three are
                                ' busy, the third one restarts.
                                If wmpHeroAtk0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                    wmpHeroAtk0.Ctlcontrols.play()
                                ElseIf wmpHeroAtk1.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                    wmpHeroAtk1.Ctlcontrols.play()
                                Else
                                    wmpHeroAtk2.Ctlcontrols.play()
                                End If

                            End If
                        End If
                        ' Hits only count from the 8th frame of a swing on, so the wind-up does no
                        ' damage. swipeHits is cleared when the swing ends or when no attack is
                        ' active.
                        If attackFrame > 7 Then
                            swipeHits = True
                        End If

                        'Enemy Health
                        blnCheckSwipe = True
                        Dim shtCheckSwipeX As Short
                        ' While blnCheckSwipe is True, fCollision returns 1 for any overlap, so
                        ' Cases 1 and 2 act the same here. The swipe box is Range+5 wide for
                        ' mushrooms and Range+10 for llamas, starting 20 pixels below the hero's
                        ' top and 50 pixels shorter than the hero.
                        For i As Integer = 0 To lvl

                            If swipeHits Then

                                If blnAttackLeft Then
                                    ' A left swipe box starts Range-20 pixels left of hero.X; a
                                    ' right one starts at the hero's right edge.
                                    shtCheckSwipeX = hero.X - hero.Range + 20
                                Else
                                    shtCheckSwipeX = hero.X + hero.Width
                                End If

                                If mushroom(i).Living Then
                                    Select Case fCollision(shtCheckSwipeX, hero.Y + 20, hero.Range + 5, hero.Height - 50, mushroom(i).X, mushroom(i).Y, mushroom(i).Width, mushroom(i).Height)
                                        Case 0
                                            'No Collision
                                        Case 1
                                            'Left
                                            mushroom(i).Living = False
                                            ' Zeroing AttackStall means a respawned slot starts
                                            ' its attack cycle from the beginning.
                                            mushroom(i).AttackStall = 0
                                            point += mushroom(i).Points

                                            ' The second hurt player is used when the first is
                                            ' still playing.
                                            If wmpEnemyHurt0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                                wmpEnemyHurt0.Ctlcontrols.play()
                                            Else
                                                wmpEnemyHurt1.Ctlcontrols.play()
                                            End If

                                        Case 2
                                            'Right
                                            mushroom(i).Living = False
                                            mushroom(i).AttackStall = 0
                                            point += mushroom(i).Points

                                            If wmpEnemyHurt0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                                wmpEnemyHurt0.Ctlcontrols.play()
                                            Else
                                                wmpEnemyHurt1.Ctlcontrols.play()
                                            End If

                                    End Select
                                End If
                                If llama(i).Living Then
                                    Select Case fCollision(shtCheckSwipeX, hero.Y + 20, hero.Range + 10, hero.Height - 50, llama(i).X, llama(i).Y, llama(i).Width, llama(i).Height)
                                        Case 0
                                            'No Collision
                                        Case 1
                                            'Left
                                            llama(i).Living = False
                                            llama(i).AttackStall = 0
                                            point += llama(i).Points

                                            If wmpEnemyHurt0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                                wmpEnemyHurt0.Ctlcontrols.play()
                                            Else
                                                wmpEnemyHurt1.Ctlcontrols.play()
                                            End If

                                        Case 2
                                            'Right
                                            llama(i).Living = False
                                            llama(i).AttackStall = 0
                                            point += llama(i).Points

                                            If wmpEnemyHurt0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                                wmpEnemyHurt0.Ctlcontrols.play()
                                            Else
                                                wmpEnemyHurt1.Ctlcontrols.play()
                                            End If
                                    End Select
                                End If

                            End If
                        Next
                        ' Cleared so the body-contact tests below get the left or right answer
                        ' from fCollision.
                        blnCheckSwipe = False
                    Else
                        swipeHits = False
                    End If

                    'Screen scrolls
                    If hero.X >= bgx - hero.Width Then
                        hero.X = bgx - hero.Width - 1

                        ' Scroll BG
                        Dim shtBgWorldMovement As Short = cshtMoveDist * -1
                        worldX += cshtMoveDist

                        ' A spawn roll happens every fifth scroll step, when worldX is a multiple
                        ' of 40.
                        If worldX Mod (cshtMoveDist * 5) = 0 Then
                            'Enemy Spawn
                            randomizer = Rnd() * timeChangeDist
                            'Mushroom spawn
                            If randomizer < 0.66 Then
                                ' Only the first dead slot is reused, and Exit For limits a roll
                                ' to one spawn; when both slots are alive the roll does nothing.
                                For k As Integer = 0 To lvl
                                    If mushroom(k).Living = False Then
                                        ' New mushrooms appear between one and two panel widths to
                                        ' the right, resting 5 pixels above the ground line.
                                        mushroom(k).X = Int(Rnd() * pnlGame.Width + pnlGame.Width)
                                        mushroom(k).Y = (cshtPlane - mushroom(k).Height) - 5
                                        mushroom(k).Living = True
                                        Exit For
                                    End If
                                Next
                                'Llama spawn
                            ElseIf randomizer < 1 Then
                                For k As Integer = 0 To lvl
                                    If llama(k).Living = False Then
                                        ' Llamas appear a further one to two panel widths beyond
                                        ' the last stone.
                                        llama(k).X = shtStoneX(cshtStoneAmount) + Int(Rnd() * pnlGame.Width + pnlGame.Width)
                                        llama(k).Y = (cshtPlane - llama(k).Height) - 4
                                        llama(k).Living = True
                                        Exit For
                                    End If
                                Next
                            End If


                        End If

                        'BG scrolls here
                        Dim translation As New Drawing2D.Matrix(1, 0, 0, 1, Int(shtBgWorldMovement / cshtMoveDist), 0)
                        ' MultiplyTransform adds to the existing transform, so the offsets build
                        ' up frame after frame: the background moves 1 pixel per step (-8 divided
                        ' by 8) and the three grass layers 8 pixels, which gives the parallax.
                        ' Enemies, stones and trees are drawn through untransformed Graphics, so
                        ' their X values are shifted directly below.
                        graBG.MultiplyTransform(translation)
                        translation = New Drawing2D.Matrix(1, 0, 0, 1, shtBgWorldMovement, 0)
                        graGrassBack.MultiplyTransform(translation)
                        graGrass.MultiplyTransform(translation)
                        graGrassFront.MultiplyTransform(translation)

                        'Enemy movement
                        For j As Integer = 0 To lvl
                            If mushroom(j).Living Then
                                mushroom(j).X += shtBgWorldMovement
                            End If
                            If llama(j).Living Then
                                llama(j).X += shtBgWorldMovement
                            End If
                        Next
                        'Stone movement
                        For j As Integer = 0 To cshtStoneAmount
                            shtStoneX(j) += shtBgWorldMovement
                        Next

                        'Tree movement
                        For j As Integer = 0 To shtTreeAmount
                            shtTreeX(j) += shtBgWorldMovement
                        Next
                        ' shtGrassX tracks the grass layers' total offset, growing by 8 per step.
                        shtGrassX -= shtBgWorldMovement

                        'Tile BG
                        If shtGrassX >= shtGrassW - pnlGame.Width Then
                            ' When the grass has moved by its width minus the panel width, for
                            ' example 1200 pixels (150 steps) for an 1800-wide image in a 600-wide
                            ' panel, the three grass transforms reset to the start before the
                            ' image's right edge comes into view.
                            graGrass.ResetTransform()
                            graGrassFront.ResetTransform()
                            graGrassBack.ResetTransform()
                            shtGrassX = 0
                        End If


                        'Scrolls BG
                        lvlX -= (shtBgWorldMovement / cshtMoveDist)

                        'BG change once by the first image width ends
                        If lvlX >= bmpBG.Width - pnlGame.Width Then
                            ' lvlX counts background steps, one per scroll step. The background
                            ' transform resets, and the count starts again, once the background
                            ' has moved by its width minus the panel width.
                            graBG.ResetTransform()
                            lvlX = 0
                        End If

                        'Checks win
                        If worldX >= clngLvlDist Then
                            ' The round is won after clngLvlDist world pixels, which is 1000
                            ' scroll steps in round 1. The bonus is remaining ticks divided by 100
                            ' times a quarter of health; a limit of 2000, timer 800 and health 100
                            ' give 12 times 25, or 300 points.
                            timeGame.Enabled = False
                            point += (intTimeLimit - intTimer) / 100 * (health / 4)
                            MsgBox("You immerse yourself deeper into the forest...")
                        End If

                    ElseIf hero.X < 0 Then
                        ' The hero cannot walk off the left edge.
                        hero.X = 0
                    End If


                    'Enemy Contact
                    If blnDamage Then
                        damageFrame += 1
                    End If

                    If damageFrame >= 50 Then
                        blnDamage = False
                        damageFrame = 0
                    End If


                    ' During a left swing hero.X sits Range pixels left of the body, so Range is
                    ' added back to test the body at its usual position; the stone checks further
                    ' down use this X as well.
                    Dim intHeroX As Integer
                    If blnAttackLeft Then
                        intHeroX = hero.X + hero.Range
                    Else
                        intHeroX = hero.X
                    End If


                    If Not blnDamage Then
                        'Enemy Health
                        If blnAttackLeft Then
                            intHeroX = hero.X + hero.Range
                        Else
                            intHeroX = hero.X
                        End If
                        For j As Integer = 0 To lvl
                            If mushroom(j).Living Then
                                ' Case 1 means the hero's centre is left of the enemy's, so the
                                ' hero is pushed left (-1); Case 2 pushes right. A hit starts a
                                ' knock-back jump, removes Power from HP and cancels the swing,
                                ' and setting j to lvl ends the loop after this slot, so at most
                                ' one hit lands per loop.
                                Select Case fCollision(intHeroX, hero.Y, hero.Width, hero.Height, mushroom(j).X, mushroom(j).Y, mushroom(j).Width, mushroom(j).Height)
                                    Case 0
                                        'No Collision
                                        intDirection = 0
                                    Case 1
                                        'Left
                                        intDirection = -1
                                        jumpV = 15
                                        blnJump = True

                                        blnDamage = True
                                        hero.HP -= mushroom(j).Power
                                        blnAttack = False
                                        j = lvl
                                    Case 2
                                        'Right
                                        intDirection = 1

                                        jumpV = 15
                                        blnJump = True

                                        blnDamage = True
                                        hero.HP -= mushroom(j).Power
                                        blnAttack = False
                                        j = lvl
                                End Select
                            End If
                        Next
                        For j As Integer = 0 To lvl
                            'Enemy Contact
                            If llama(j).Living And Not blnDamage Then
                                Select Case fCollision(intHeroX, hero.Y, hero.Width, hero.Height, llama(j).X, llama(j).Y, llama(j).Width, llama(j).Height)
                                    Case 0
                                        'No Collision
                                        intDirection = 0
                                    Case 1
                                        'Left
                                        intDirection = -1

                                        jumpV = 15
                                        blnJump = True

                                        blnDamage = True
                                        hero.HP -= llama(j).Power
                                        blnAttack = False
                                        j = lvl
                                    Case 2
                                        'Right
                                        intDirection = 1

                                        jumpV = 15
                                        blnJump = True

                                        blnDamage = True
                                        hero.HP -= llama(j).Power
                                        blnAttack = False
                                        j = lvl
                                End Select
                            End If
                        Next
                    Else
                        ' During knock-back the hero slides 8 pixels per frame in the hit
                        ' direction, and movement keys are ignored.
                        hero.X += intDirection * cshtMoveDist
                    End If


                    'Enemy Movement
                    For j As Integer = 0 To lvl
                        'Enemy AI
                        If mushroom(j).Living Then
                            ' Spot is called before Spotted is read on each frame.
                            mushroom(j).Spot(hero)
                            'Attacks if in line of sight
                            If mushroom(j).Spotted Then
                                mushroom(j).AttackBoolean = True
                            End If

                            ' The mushroom cycle runs on AttackStall. Below AttackRate it winds
                            ' up, toggling the last two columns every 5 frames. Up to 4/3 of
                            ' AttackRate it attacks, calling Attack and toggling between column 0
                            ' and half the sheet, with a sound on each return to 0. Then it
                            ' resets. With AttackRate 60 that is frames 1 to 59, then 60 to 79,
                            ' and a reset at 80.
                            If mushroom(j).AttackBoolean = True Then
                                mushroom(j).AttackStall += 1
                                If mushroom(j).AttackStall < mushroom(j).AttackRate Then
                                    If timeMove Mod 5 = 0 Then
                                        mushroom(j).Attacking = False
                                        If aryMushX(j) = bmpMushroom.Width - mushroom(j).Width Then
                                            aryMushX(j) = bmpMushroom.Width - (mushroom(j).Width * 2)
                                        Else
                                            aryMushX(j) = bmpMushroom.Width - mushroom(j).Width
                                        End If
                                    End If
                                ElseIf mushroom(j).AttackStall >= (mushroom(j).AttackRate * 4) / 3 Then
                                    aryMushX(j) = 0
                                    'Reset enemy to 'waiting' state
                                    If mushroom(j).Spotted = False Then
                                        mushroom(j).AttackBoolean = False
                                    End If

                                    mushroom(j).AttackBoolean = False
                                    mushroom(j).AttackStall = 0
                                    mushroom(j).Attacking = False
                                Else
                                    If timeMove Mod 5 = 0 Then
                                        mushroom(j).Attacking = True

                                        mushroom(j).Attack(hero)
                                        If aryMushX(j) = bmpMushroom.Width / 2 Then
                                            aryMushX(j) = 0

                                            If wmpMushAtk0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                                wmpMushAtk0.Ctlcontrols.play()
                                            ElseIf wmpMushAtk1.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                                wmpMushAtk1.Ctlcontrols.play()
                                            Else
                                                wmpMushAtk2.Ctlcontrols.play()
                                            End If


                                        Else
                                            aryMushX(j) = bmpMushroom.Width / 2
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    'Llama
                    For j As Integer = 0 To lvl
                        If llama(j).Living Then
                            llama(j).Spot(hero)
                            'Attacks if in line of sight
                            If llama(j).Spotted Then
                                llama(j).AttackBoolean = True
                            End If

                            If llama(j).AttackBoolean = True Then
                                ' Facing is latched only in the first three frames of a cycle
                                ' (stall 0 to 2), so a llama does not turn mid-attack. aryLlamaLeft
                                ' True means the shot travels toward lower X.
                                If llama(j).AttackStall <= 2 Then
                                    ' Facing sets the llama row: 2 times Height when shooting
                                    ' toward the hero on the left, 3 times Height otherwise.
                                    If llama(j).Left(hero) Then
                                        'Determines left of right
                                        aryLlamaY(j) = llama(j).Height * 2
                                        aryLlamaLeft(j) = True
                                    Else
                                        'Determines left of right
                                        aryLlamaY(j) = llama(j).Height * 3
                                        aryLlamaLeft(j) = False
                                    End If
                                End If

                                llama(j).AttackStall += 1
                                'After cocked
                                If timeMove Mod 12 = 0 Then
                                    'If at end (3/5 of the way; uses layers)
                                    If aryLlamaX(j) >= Int((bmpLlama.Width) * 4 / 5) Then
                                        ' Every 12th frame the column moves across the sheet in
                                        ' fifths. While AttackStall is under 40 it advances, at
                                        ' three fifths it steps to four fifths and fires, and from
                                        ' four fifths it returns to 0. With a 500-wide sheet that
                                        ' is 0, 100, 200, 300 (fire), 400, then 0.
                                        aryLlamaX(j) = 0
                                    ElseIf aryLlamaX(j) = Int(bmpLlama.Width * 3 / 5) Then
                                        aryLlamaX(j) += Int((bmpLlama.Width) / 5)

                                        If wmpLlamaAtk0.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                            wmpLlamaAtk0.Ctlcontrols.play()
                                        ElseIf wmpLlamaAtk1.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
                                            wmpLlamaAtk1.Ctlcontrols.play()
                                        Else
                                            wmpLlamaAtk2.Ctlcontrols.play()
                                        End If

                                        'if frame 4 (3/5 of the way without layers!)
                                        llama(j).FireBoolean = True
                                        ' The shot uses a random cell among the first six (0 to
                                        ' 5), and its row offset is 0 for a left shot and one cell
                                        ' width for a right one.
                                        shtProjectileX(j) = Int(Rnd() * (shtProjectileCells - 1)) * bytProjectileCellW
                                        If aryLlamaLeft(j) Then
                                            shtProjectileY(j) = 0
                                        Else
                                            shtProjectileY(j) = bytProjectileCellW
                                        End If
                                    Else
                                        'if cocking
                                        If llama(j).AttackStall < 40 Then
                                            aryLlamaX(j) += Int((bmpLlama.Width) / 5)

                                        End If
                                    End If
                                End If
                            End If

                            If llama(j).FireBoolean Then
                                ' A hit knocks the hero away in the shot's direction and ends the
                                ' shot; a shot that travels Range pixels without hitting also
                                ' ends, and both cases restart the llama's cycle.
                                If llama(j).Projectile(hero, aryLlamaLeft(j)) Then
                                    'Hit
                                    If aryLlamaLeft(j) Then
                                        intDirection = -1
                                    Else
                                        intDirection = 1
                                    End If

                                    jumpV = 15
                                    blnJump = True

                                    blnDamage = True
                                    hero.HP -= llama(j).Power
                                    blnAttack = False
                                    llama(j).AttackBoolean = False
                                    llama(j).FireBoolean = False
                                    llama(j).ProjectileMovement = 0
                                    llama(j).AttackStall = 0
                                End If
                                If llama(j).ProjectileMovement >= llama(j).Range Then
                                    llama(j).AttackBoolean = False
                                    llama(j).FireBoolean = False
                                    llama(j).ProjectileMovement = 0
                                    llama(j).AttackStall = 0
                                End If
                            End If
                            ' AttackStall wraps at AttackRate; the llama keeps attacking while it
                            ' still sees the hero.
                            If llama(j).AttackStall >= llama(j).AttackRate Then
                                llama(j).AttackStall = 0
                                'Reset enemy to 'waiting' state
                                If llama(j).Spotted = False Then
                                    llama(j).AttackBoolean = False
                                End If
                            End If
                        ElseIf llama(j).Living = False Then
                            ' A dead llama's attack and shot state is cleared so a respawn starts
                            ' idle.
                            llama(j).AttackBoolean = False
                            llama(j).FireBoolean = False
                            llama(j).ProjectileMovement = 0
                            llama(j).AttackStall = 0
                        End If
                    Next

                    'Jump-ability
                    'Check if on a stone
                    Dim aryCheckX(cshtStoneAmount) As Boolean, fullCheckX(cshtStoneAmount) As Boolean
                    ' aryCheckX(j) is True when the hero's body, inset 12 pixels on each side, is
                    ' clear of stone j. Otherwise, a hero that is falling or level, with its
                    ' reference point inside a 10-pixel window near the stone's top, is set onto
                    ' the stone, which also ends the jump and any knock-back.
                    For j As Integer = 0 To cshtStoneAmount
                        If ((intHeroX + hero.Width) - 12 < shtStoneX(j) Or intHeroX + 12 > shtStoneX(j) + shtStoneW) Then
                            aryCheckX(j) = True
                        ElseIf ((hero.Y - hero.Height) + 60 >= shtStoneY - shtStoneH And (hero.Y - hero.Height) + 50 <= shtStoneY - shtStoneH) And jump Then
                            hero.Y = (cshtPlane - hero.Height) - shtStoneH + 5
                            jumpV = 0
                            If blnDamage Then
                                blnDamage = False
                                damageFrame = 0
                            End If
                            blnJump = False
                            jump = False
                            If blnAttack = False Then
                                shtHeroXMovement = hero.Width * (hero.JumpFrames - 1)
                            End If
                        End If
                    Next

                    'Hit the ground
                    If hero.Y > (cshtPlane - hero.Height) Then
                        ' Landing clamps the hero to the ground line, ends the jump and
                        ' knock-back, and shows the landing column JumpFrames-1 unless a swing is
                        ' running.
                        hero.Y = cshtPlane - hero.Height
                        jumpV = 0
                        If blnDamage Then
                            blnDamage = False
                            damageFrame = 0
                        End If
                        blnJump = False
                        jump = False
                        If blnAttack = False Then
                            shtHeroXMovement = hero.Width * (hero.JumpFrames - 1)
                        End If
                    End If

                    'Jump if in hole
                    If aryCheckX(0) And aryCheckX(1) And aryCheckX(2) = True And hero.Y + hero.Height < cshtPlane - (shtStoneH * 3 / 4) And blnJump = False Then
                        ' Clear of all three stones, not jumping and raised more than three
                        ' quarters of a stone's height above the ground means the hero has walked
                        ' off a stone, so a fall starts with jumpV 26, whose first step is already
                        ' downward.
                        jumpV = 26
                        blnJump = True
                    End If

                    'backgrounds and background trees
                    graBG.DrawImage(bmpBG, 0, 0)

                    'trees and porapora
                    For j As Integer = 0 To shtTreeAmount
                        ' The frame is painted back to front: background (above), trees, walkway
                        ' and grass, stones, hero, mushrooms, llamas and shots, then the front
                        ' grass over everything. Trees that leave on the left reappear between X
                        ' 600 and 3000, on a 40-pixel band near the ground.
                        If shtTreeX(j) < -shtTreeW Then
                            ' cshtBgW is out of sight
                            shtTreeX(j) = Int(Rnd() * 2400 + cshtBgW)
                            shtTreeY(j) = Int(Rnd() * 40) + cshtPlane - shtTreeH - 18
                        End If
                        graTree.DrawImageUnscaled(bmpTree, shtTreeX(j), shtTreeY(j), shtTreeW, shtTreeH)
                    Next

                    'ground plane, walkway, grass
                    graGrass.DrawImageUnscaled(bmpWalkWay, cshtGrassPosX, shtGrassPosY1 + 13, shtGrassW, shtGrassH)
                    ' The walkway and middle grass go through graGrass and the back grass through
                    ' graGrassBack; their transforms move and reset together, so the strips stay
                    ' lined up.
                    graGrassBack.DrawImageUnscaled(bmpGrassBack, cshtGrassPosX, shtGrassPosY3, shtGrassW, shtGrassH)
                    graGrass.DrawImageUnscaled(bmpGrass, cshtGrassPosX, shtGrassPosY1, shtGrassW, shtGrassH)

                    'stones
                    For j As Integer = 0 To cshtStoneAmount
                        ' A stone that leaves on the left respawns off-screen to the right and
                        ' gets a spawn roll with the same odds as above, but the enemy is placed
                        ' on top of the stone: within its width and raised by its height.
                        If shtStoneX(j) < -shtStoneW - 20 Then
                            ' cshtBgW is out of sight
                            shtStoneX(j) = Int(Rnd() * (bmpGrass.Width) + cshtBgW)
                            'Enemy Spawn
                            'generate random Enemy
                            randomizer = Rnd() * timeChangeDist
                            'Mushroom spawn
                            If randomizer < 0.66 Then
                                For k As Integer = 0 To lvl
                                    If mushroom(k).Living = False Then
                                        mushroom(k).X = shtStoneX(j) + Int(Rnd() * (shtStoneW - mushroom(k).Width))
                                        mushroom(k).Y = (cshtPlane - mushroom(k).Height) - shtStoneH
                                        mushroom(k).Living = True
                                        Exit For
                                    End If
                                Next
                                'Llama spawn
                            ElseIf randomizer < 1 Then
                                For k As Integer = 0 To lvl
                                    If llama(k).Living = False Then
                                        llama(k).X = shtStoneX(j) + Int(Rnd() * (shtStoneW - llama(k).Width))
                                        llama(k).Y = (cshtPlane - llama(k).Height) - shtStoneH
                                        llama(k).Living = True
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        graStone.DrawImageUnscaled(bmpStone, shtStoneX(j), shtStoneY, shtStoneW, shtStoneH)

                    Next

                    'hero
                    Dim rectHero As Rectangle
                    If blnAttack = True And blnDamage = False Then
                        ' Swing frames are Width+Range wide on the sheet, so the source rectangle
                        ' widens during an attack.
                        rectHero = New Rectangle(shtHeroXMovement, shtHeroMovement, hero.Width + hero.Range, hero.Height)
                    Else
                        rectHero = New Rectangle(shtHeroXMovement, shtHeroMovement, hero.Width, hero.Height)
                    End If
                    bmpHero.MakeTransparent(Color.FromArgb(0, 255, 0))
                    ' Draws the chosen cell of the hero sheet one pixel above hero.Y.
                    graHero.DrawImage(bmpHero, hero.X, hero.Y - 1, rectHero, GraphicsUnit.Pixel)

                    'shroomie
                    For j As Integer = 0 To lvl
                        If mushroom(j).Living Then
                            ' The walk cycle steps every 20 frames, and only outside an attack
                            ' cycle, so wind-up and attack columns are not overwritten.
                            If timeMove Mod 20 = 0 And mushroom(j).AttackBoolean = False Then
                                If aryMushX(j) >= ((mushroom(j).WalkFrames - 1) * mushroom(j).Width) Then
                                    aryMushX(j) = 0
                                Else
                                    aryMushX(j) += mushroom(j).Width
                                End If
                            End If

                            'Mushroom
                            If mushroom(j).Attacking Then

                                If blnDamage = False Then
                                    ' While attacking, the mushroom's hit box extends Range pixels
                                    ' to the left, right and above its body and matches the wider
                                    ' attack frame drawn below; a hit knocks the hero back as
                                    ' contact does.
                                    Select Case fCollision(hero.X, hero.Y, hero.Width, hero.Height, mushroom(j).X - mushroom(j).Range, mushroom(j).Y - mushroom(j).Range, mushroom(j).Width + (mushroom(j).Range * 2), mushroom(j).Height + mushroom(j).Range)
                                        Case 0
                                            'No Collision
                                            intDirection = 0
                                        Case 1
                                            'Left
                                            intDirection = -1
                                            jumpV = 15
                                            blnJump = True

                                            blnDamage = True
                                            hero.HP -= mushroom(j).Power
                                            j = lvl
                                        Case 2
                                            'Right
                                            intDirection = 1

                                            jumpV = 15
                                            blnJump = True

                                            blnDamage = True
                                            hero.HP -= mushroom(j).Power
                                            j = lvl
                                    End Select
                                End If
                                'Mushroom is attacking
                                aryMushY(j) = mushroom(j).Height
                                ' Attack frames sit in the second row (Height) and are drawn Range
                                ' pixels up and to the left so the widened frame stays centred on
                                ' the body.
                                Dim rectMush As Rectangle = New Rectangle(aryMushX(j), aryMushY(j), mushroom(j).Width + (mushroom(j).Range * 2), mushroom(j).Height + mushroom(j).Range)
                                graMushroom.DrawImage(bmpMushroom, mushroom(j).X - mushroom(j).Range, mushroom(j).Y - mushroom(j).Range, rectMush, GraphicsUnit.Pixel)
                            Else
                                'Mushroom is not attacking
                                aryMushY(j) = 0
                                Dim rectMush As Rectangle = New Rectangle(aryMushX(j), aryMushY(j), mushroom(j).Width, mushroom(j).Height)
                                graMushroom.DrawImage(bmpMushroom, mushroom(j).X, mushroom(j).Y, rectMush, GraphicsUnit.Pixel)
                            End If

                            ' A mushroom that scrolls fully off the left edge frees its slot for
                            ' the spawn rolls.
                            If mushroom(j).X + mushroom(j).Width < 0 Then
                                mushroom(j).Living = False
                            End If

                        End If
                        'Llama
                        If llama(j).Living Then
                            ' An idle llama faces the hero: row 0 and column 0 to the left, row
                            ' Height to the right.
                            If llama(j).Spotted = False And llama(j).AttackBoolean = False Then
                                If llama(j).Left(hero) Then
                                    'Determines left of right
                                    aryLlamaY(j) = 0
                                    aryLlamaX(j) = 0
                                Else
                                    'Determines left of right
                                    aryLlamaY(j) = llama(j).Height
                                    aryLlamaX(j) = llama(j).Height
                                End If
                            End If


                            Dim rectLlama As Rectangle = New Rectangle(aryLlamaX(j), aryLlamaY(j), llama(j).Width, llama(j).Height)
                            graLlama.DrawImage(bmpLlama, llama(j).X, llama(j).Y, rectLlama, GraphicsUnit.Pixel)

                            If llama(j).FireBoolean Then
                                If aryLlamaLeft(j) Then
                                    ' A left shot starts at the llama's X and moves left by
                                    ' ProjectileMovement; a right shot starts one projectile width
                                    ' inside the llama's right edge and moves right. It is drawn
                                    ' 10 pixels below the llama's top.
                                    shtProjectileXX = llama(j).X - llama(j).ProjectileMovement
                                Else
                                    shtProjectileXX = (llama(j).X + llama(j).Width) + llama(j).ProjectileMovement - llama(j).ProjectileW
                                End If

                                Dim recProjectile As Rectangle = New Rectangle(shtProjectileX(j), shtProjectileY(j), llama(j).ProjectileW, llama(j).ProjectileH)
                                graProjectile.DrawImage(bmpProjectile, shtProjectileXX, llama(j).Y + 10, recProjectile, GraphicsUnit.Pixel)
                            End If
                            ' An off-screen llama frees its slot and drops any attack in progress.
                            If llama(j).X + llama(j).Width < 0 Then
                                llama(j).Living = False
                                llama(j).AttackStall = 0
                                llama(j).AttackBoolean = False
                            End If
                        End If
                    Next

                    ' Front grass is drawn last, so it covers the feet of the hero and enemies.
                    graGrassFront.DrawImageUnscaled(bmpGrassFront, cshtGrassPosX, shtGrassPosY2, shtGrassW, shtGrassH)

                    If hero.HP < health Then
                        ' The second hurt player is used only while the first is still playing.
                        If wmpHeroHurt0.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                            wmpHeroHurt1.Ctlcontrols.play()
                        Else
                            wmpHeroHurt0.Ctlcontrols.play()
                        End If

                        'if hero is dead
                        If hero.HP <= 0 Then
                            ' On death the UI thread sleeps for 7 seconds, so the window does not
                            ' respond during that time; the form then closes and Exit Do leaves
                            ' the handler.
                            wmpHeroDeath.Ctlcontrols.play()
                            dead.Show()
                            Threading.Thread.Sleep(7000)
                            Me.Close()
                            Exit Do
                        End If
                    End If

                    health = hero.HP

                    'Update UI
                    graGame.DrawImageUnscaled(bmpBuffer, 0, 0)
                    lblHealth.Text = "Health : " & hero.HP
                    ' The health bar is HP pixels wide, so HP 75 gives a 75-pixel bar.
                    lblHealthBar.Size = New Size(hero.HP, lblHealthBar.Size.Height)
                    lblPoints.Text = "Collected Points : " & point

                    ' Sleep(0) only gives up the rest of the time slice; there is no frame pacing,
                    ' so game speed follows how fast the loop runs.
                    System.Threading.Thread.Sleep(0)
                End While

                lvl += 1


                'increase level distance
                clngLvlDist = clngLvlDist + (clngLvlDist * 0.15)

                'reset background
                graBG.ResetTransform()
                ' cshtRound rises by one after each round, but the round label is built from
                ' intRound.
                cshtRound += 1
                worldX = 0

                intTimer = 0
                ' Each later round allows 15% more ticks, matching the 15% longer distance.
                intTimeLimit = intTimeLimit + (intTimeLimit * 0.15)

                lblRound.Text = "Round : " & intRound + 1 & " of 10"

            Next
            ' The Do loop has no condition. After the ending form is shown, the ten rounds start
            ' again; only death and the time-out leave the loop.
            If Ending.IsDisposed Then Ending = New frmEnding
            ' The ending form is shown without blocking, and the Do loop goes straight on to start
            ' round 1 again.
            Ending.Show()
        Loop
    End Sub

    ''' <summary>
    ''' Ticks arrive during the game loop's DoEvents calls. The label shows remaining ticks divided
    ''' by 10, for example 200 at the start of a 2000-tick round and 199.9 after one tick.
    ''' </summary>
    Private Sub timeGame_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeGame.Tick
        intTimer += 1
        lblTimer.Text = "Time Remaining : " & (intTimeLimit - intTimer) / 10

        ' On time-out the timer is disabled, which ends the While, and the form is closed, which
        ' the game loop detects through IsDisposed.
        If intTimer >= intTimeLimit Then
            intTimer = 0
            timeGame.Enabled = False
            MsgBox("Your measly human body has led you astray...")
            Me.Close()
        End If
    End Sub

    Private Function fCollision(ByVal intObj1X As Integer, ByVal intObj1Y As Integer, ByVal intObj1W As Integer, ByVal intObj1H As Integer, ByVal intObj2X As Integer, ByVal intObj2Y As Integer, ByVal intObj2W As Integer, ByVal intObj2H As Integer) As Short
        ' Overlap test with a 12-pixel allowance on the left, right and bottom edges. The result
        ' is 0 for no overlap, 1 in swipe mode or when box 1's centre is at or left of box 2's,
        ' and otherwise 2. For a hero at X 100, W 50 and a mushroom at X 130, W 40: 138 >= 130 and
        ' 112 <= 170, and the centres are 125 and 150, so the result is 1 if the vertical ranges
        ' also meet.
        If (intObj1W + intObj1X - 12 >= intObj2X And intObj1X + 12 <= intObj2X + intObj2W And intObj1Y <= intObj2Y + intObj2H And intObj1Y + intObj1H - 12 > intObj2Y) Then
            If blnCheckSwipe Then
                fCollision = 1
            ElseIf intObj1X + intObj1W / 2 <= intObj2X + intObj2W / 2 Then
                'Left
                fCollision = 1
            ElseIf intObj1X + intObj1W / 2 > intObj2X + intObj2W / 2 Then
                'Right
                fCollision = 2
            End If
        Else
            'No Collision
            fCollision = 0
        End If
    End Function

End Class
