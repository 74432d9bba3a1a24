' Shows a small borderless notice in the lower right corner of the screen, with a picture and a
' line of text, and closes it on its own after a delay. The public properties only store settings;
' nothing is built until Show reads them all at once. Show stacks each new notice above the
' highest one already open by finding forms named "myNotifyWindowsPop", gives it its own timer,
' and sends the timer tick or a click to Close. With showMeOnClic set, a click first brings the
' application's first open form forward.
Imports System.Windows.Forms
Public Class myNotifyWindows

    Private _nMyNotifyWindowsForm As Form
    Private _nWidth As Integer = 220
    Private _nHeight As Integer = 70
    Private _nMarginS As Integer = 0
    Private _nMyBorderStyle As FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
    ''' <summary>
    ''' Holds the timer of the most recent notice only; earlier notices keep theirs through the Tag
    ''' link set in Show.
    ''' </summary>
    Private _nCompteurNotify As Timer
    ''' <summary>
    ''' Timer interval in milliseconds, so the default 2000 keeps a notice up for two seconds; a
    ''' Windows Forms timer rejects an interval below 1.
    ''' </summary>
    Private _nShowDelay As Integer = 2000
    Private _nNotifyText As Label
    Private _nIconDesc As Image
    Private _nPBwith As Integer = 50
    Private _nPBheight As Integer = 50

    Private _nMySplitContainer As SplitContainer
    Private _nTitle As String = "Title"
    Private _nPseudo As String
    Private _nText As String = "Your Text Here"

    ''' <summary>
    ''' Show replaces this with a fresh label each time, and the picture shown on it comes from
    ''' IconDesc.
    ''' </summary>
    Private _nImage As Label
    Private _nShowIcon As Boolean = True
    Private _nIcon As Icon = SystemIcons.Information
    Private _nShowMeOnClic As Boolean = True

    Public Property Width As Integer
        Get
            Return _nWidth
        End Get
        Set(value As Integer)
            _nWidth = value
        End Set
    End Property
    Public Property Height As Integer
        Get
            Return _nHeight
        End Get
        Set(value As Integer)
            _nHeight = value
        End Set
    End Property

    Public Property MarginS As Integer
        Get
            Return _nMarginS
        End Get
        Set(value As Integer)
            _nMarginS = value
        End Set
    End Property

    Public Property showDelay As Integer
        Get
            Return _nShowDelay
        End Get
        Set(value As Integer)
            _nShowDelay = value
        End Set
    End Property

    Public Property Title As String
        Get
            Return _nTitle
        End Get
        Set(value As String)
            _nTitle = value
        End Set
    End Property

    Public Property Pseudo As String
        Get
            Return _nPseudo
        End Get
        Set(value As String)
            _nPseudo = value
        End Set
    End Property


    Public Property Text As String
        Get
            Return _nText
        End Get
        Set(value As String)
            _nText = value
        End Set
    End Property


    Public Property Image As Label
        Get
            Return _nImage
        End Get
        Set(value As Label)
            _nImage = value
        End Set
    End Property

    Public Property IconDesc As Image
        Get
            Return _nIconDesc
        End Get
        Set(value As Image)
            _nIconDesc = value
        End Set
    End Property

    Public Property Icon As Icon
        Get
            Return _nIcon
        End Get
        Set(value As Icon)
            _nIcon = value
        End Set
    End Property

    Public Property showIcon As Boolean
        Get
            Return _nShowIcon
        End Get
        Set(value As Boolean)
            _nShowIcon = value
        End Set
    End Property

    Public Property borderStyle As FormBorderStyle
        Get
            Return _nMyBorderStyle
        End Get
        Set(value As FormBorderStyle)
            _nMyBorderStyle = value
        End Set
    End Property

    Public Property showMeOnClic As Boolean
        Get
            Return _nShowMeOnClic
        End Get
        Set(value As Boolean)
            _nShowMeOnClic = value
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new notice and overwrites the shared fields, so several notices can be
    ''' open together.
    ''' </summary>
    Public Sub Show()
        _nMyNotifyWindowsForm = New Form
        _nMyNotifyWindowsForm.Cursor = Cursors.Hand
        ' TopMost is set here and cleared right after Activate, which brings the notice to the
        ' front once without holding it above other windows later.
        _nMyNotifyWindowsForm.TopMost = True

        _nNotifyText = New Label
        _nNotifyText.ForeColor = Color.White
        _nNotifyText.Font = New Drawing.Font(_nNotifyText.Font.FontFamily, 12, FontStyle.Bold)
        _nNotifyText.TextAlign = ContentAlignment.TopCenter

        _nImage = New Label
        _nMySplitContainer = New SplitContainer
        With _nMySplitContainer
            .Orientation = Orientation.Vertical
            .Parent = _nMyNotifyWindowsForm
            .Dock = DockStyle.Fill
            ' At the default width of 220 the left panel gets 89 pixels for the picture and the
            ' rest goes to the text.
            .SplitterDistance = 89
            .SplitterWidth = 1
        End With

        With _nImage
            .Image = _nIconDesc
            .Top = 10
            .Left = 10
            .Width = 70
            .Height = 57
            .Parent = _nMySplitContainer.Panel1
        End With

        With _nNotifyText
            .Text = _nText
            .Top = 9
            .Width = 180
            .Height = 60
            .TextAlign = ContentAlignment.MiddleCenter
            .Parent = _nMySplitContainer.Panel2
            .Visible = True
        End With

        With _nMyNotifyWindowsForm
            .StartPosition = FormStartPosition.Manual
            ' GetNotifyTop finds earlier notices by this name, so stacking depends on it staying
            ' the same.
            .Name = "myNotifyWindowsPop"
            .Text = _nTitle
            .Width = _nWidth
            .Height = _nHeight
            .MaximizeBox = False
            .MinimizeBox = False
            .ShowInTaskbar = False
            .ShowIcon = _nShowIcon
            .Icon = _nIcon
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' With a screen 1920 wide and width 220, the left edge is 1920 - 220 - 5 = 1695.
            .Left = My.Computer.Screen.Bounds.Width - _nWidth - 5
            ' With a working area 1040 high and no notice open, the top is 1040 - 70 - 5 = 965; a
            ' second notice with MarginS 0 gets 965 - 70 - 5 = 890.
            .Top = GetNotifyTop() - _nHeight - 5
            .Visible = True
            .BackColor = Color.Black
        End With

        _nMyNotifyWindowsForm.Activate()
        _nMyNotifyWindowsForm.TopMost = False

        _nCompteurNotify = New Timer
        ' The notice and its timer point at each other, so Close finds the pair it belongs to even
        ' after Show has run again.
        _nCompteurNotify.Tag = _nMyNotifyWindowsForm
        _nMyNotifyWindowsForm.Tag = _nCompteurNotify
        _nCompteurNotify.Interval = _nShowDelay
        _nCompteurNotify.Enabled = True
        AddHandler _nCompteurNotify.Tick, AddressOf Close

        ' Only the form and its two labels get the handler, so a click on the split container's
        ' own area does not reach ShowMe.
        If _nShowMeOnClic Then
            AddHandler _nMyNotifyWindowsForm.Click, AddressOf ShowMe
            AddHandler _nImage.Click, AddressOf ShowMe
            AddHandler _nNotifyText.Click, AddressOf ShowMe
        End If

    End Sub

    ''' <summary>
    ''' Both the click path and the timer path end here, and either one disposes the timer, so only
    ''' one close runs. The sender is the notice's timer, or the notice or a label on it.
    ''' </summary>
    Private Sub Close(sender As Object, e As EventArgs)
        Dim oNotice As Form = If(TypeOf sender Is Timer, sender.Tag, sender.FindForm())
        oNotice.Tag.Dispose()
        oNotice.Dispose()
    End Sub

    Private Sub ShowMe(sender As Object, e As EventArgs)
        If Pseudo <> "" Then
            ' The address is built from sAppUrl on the first form plus the Pseudo value, and it is
            ' only loaded when Pseudo is set.
            getFirstForm.loadPage("https://" & getFirstForm.sAppUrl & "/fil/#/rencontre/" & Pseudo & "/")
        End If
        getFirstForm.Show()
        getFirstForm.WindowState = FormWindowState.Normal
        getFirstForm.Activate()

        ' Passes the clicked control on, so Close finds the notice through FindForm.
        Me.Close(sender, e)
    End Sub

    ''' <summary>
    ''' Returns the lowest free bottom edge: the working area height when no notice is open,
    ''' otherwise the smallest Top among open notices.
    ''' </summary>
    Private Function GetNotifyTop()
        Dim ReturnTop As Integer
        ReturnTop = My.Computer.Screen.WorkingArea.Height
        For Each frm As Form In My.Application.OpenForms
            If frm.Name = "myNotifyWindowsPop" Then
                If frm.Top < ReturnTop Then
                    ReturnTop = frm.Top
                End If
            End If
        Next
        ' The margin is only taken off when the result came from an open notice, so the first
        ' notice sits flush with the working area.
        If ReturnTop <> My.Computer.Screen.WorkingArea.Height Then
            ReturnTop = ReturnTop - _nMarginS
        End If
        Return ReturnTop
    End Function

    Private Function GetNotifyNumber()
        Dim Returnnotifynumber As Integer = 0
        For Each frm As Form In My.Application.OpenForms
            Console.WriteLine(frm.Name)
            If frm.Name = "myNotifyWindowsPop" Then
                Returnnotifynumber = Returnnotifynumber + 1
            End If
        Next
        Return Returnnotifynumber
    End Function

    Private Function getFirstForm()
        ' Takes the first entry in the application's open forms, so ShowMe acts on whichever form
        ' was opened first and is still open.
        Return My.Application.OpenForms.Item(0)
    End Function

End Class
