Imports System.Drawing


''' <summary>
''' Envelope layout with change tracking: Edit takes a snapshot, Cancel restores it, and Update
''' writes pending changes through DBEnvelopes.
''' </summary>
Public Class C_Envelope
#Region " Deklarace nemodifikovanych dat "
    '-------------------------------------------------------------------------------------------------------------------------
    '<EhHeader>
    Private mvarPage_ID As String
    Private mvarPageSizeWidth As Integer
    Private mvarPageSizeHeight As Integer
    Private mvarPageLeftMargin As Integer
    ''' <summary>
    ''' Receiver starts as an empty string, while Sender and Page_ID start as Nothing until
    ''' something assigns them.
    ''' </summary>
    Private mvarReceiver As String = ""
    Private mvarSender As String
    Private mvarPrintSender As Boolean
    Private mvarSender_Left As Integer
    Private mvarSender_Top As Integer
    Private mvarReceiver_Left As Integer
    Private mvarReceiver_Top As Integer
    Private mvarRotate As Boolean
    ''' <summary>
    ''' The layout keeps only a reference to the Font it is given, so the caller and this object
    ''' share one instance.
    ''' </summary>
    Private mvarSender_Font As Font
    Private mvarReceiver_Font As Font
    Private mvarPrintImage As Boolean
    Private mvarImageLogoTop As Integer
    Private mvarImageLogoLeft As Integer
    Private mvarImageLogoHeight As Integer
    Private mvarImageLogoWidth As Integer
    '</EhHeader>

    '<EhHeader>
    Private old_mvarPage_ID As String
    Private old_mvarAddress As String
    Private old_mvarPageSizeWidth As Integer
    Private old_mvarPageSizeHeight As Integer
    Private old_mvarPageLeftMargin As Integer
    Private old_mvarReceiver As String
    Private old_mvarSender As String
    Private old_mvarPrintSender As Boolean
    Private old_mvarSender_Left As Integer
    Private old_mvarSender_Top As Integer
    Private old_mvarReceiver_Left As Integer
    Private old_mvarReceiver_Top As Integer
    Private old_mvarRotate As Boolean
    Private old_mvarSender_Font As Font
    Private old_mvarReceiver_Font As Font
    Private old_mvarPrintImage As Boolean
    Private old_mvarImageLogoTop As Integer
    Private old_mvarImageLogoLeft As Integer
    Private old_mvarImageLogoHeight As Integer
    Private old_mvarImageLogoWidth As Integer
    '</EhHeader>

#End Region

#Region " Dodatecne vlastnosti pro BAL objekt"
    '-------------------------------------------------------------------------------------------------------------------------
    Private mvarIsNew As Boolean                                'oznaceni zda se jedna o nový záznam
    ''' <summary>
    ''' Set by Edit and cleared by Cancel or by a successful UpdatePage; while True, Update sends
    ''' all current values to the database.
    ''' </summary>
    Private mvarIsEdit As Boolean                               'oznaceni zda se jedna o editaci záznamu
    ''' <summary>
    ''' Delete only sets this mark; the row is removed and the object taken out of Parent in Update.
    ''' </summary>
    Private mvarIsDeleted As Boolean                            'oznaceni, zda objekt mám smazat

#End Region

#Region " Parent objekty pro vazby BAL objektu"
    '-------------------------------------------------------------------------------------------------------------------------
    Private mvarParent As C_SeznamEnvelopes                      'kolekce

    '<EhHeader>
    Public Property Parent() As C_SeznamEnvelopes
        Get
            Return mvarParent
        End Get
        Set(ByVal value As C_SeznamEnvelopes)
            ' Parent can be set only once; any later assignment raises an error, even with the
            ' same list or Nothing.
            If mvarParent Is Nothing Then
                mvarParent = value
            Else
                ' Err.Raise throws to the caller here, so code that sets Parent twice must expect
                ' an exception rather than a silent no-op.
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property

    '</EhHeader>
#End Region

#Region " Stavove property objektu "
    '-------------------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Dirty() As Boolean
        Get
            ' Any pending insert, edit or delete makes the object dirty.
            If mvarIsEdit Or mvarIsNew Or mvarIsDeleted Then Return True Else Return False
        End Get
    End Property

    '-------------------------------------------------------------------------------------------------------------------------
    Public Property IsEdit() As Boolean
        Get
            Return mvarIsEdit
        End Get
        Set(ByVal Value As Boolean)
            ' Setting this to True without calling Edit makes Cancel restore whatever the snapshot
            ' last held, or zeros and Nothing if Edit was never called.
            mvarIsEdit = Value
        End Set
    End Property
    Public Property IsNew() As Boolean
        Get
            Return mvarIsNew
        End Get
        Set(ByVal Value As Boolean)
            ' Update reads this to choose InsertPage and clears it after a successful insert;
            ' Cancel also clears it.
            mvarIsNew = Value
        End Set
    End Property
#End Region


#Region " Nemodifikovane property "

    '-------------------------------------------------------------------------------------------------------------------------
    '<EhHeader>
    Public Property Page_ID() As String
        Get
            Return mvarPage_ID
        End Get
        Set(ByVal value As String)
            mvarPage_ID = value
        End Set
    End Property
    Public Property PageSizeWidth() As Integer
        Get
            Return mvarPageSizeWidth
        End Get
        Set(ByVal value As Integer)
            mvarPageSizeWidth = value
        End Set
    End Property
    Public Property PageSizeHeight() As Integer
        Get
            Return mvarPageSizeHeight
        End Get
        Set(ByVal value As Integer)
            mvarPageSizeHeight = value
        End Set
    End Property
    Public Property PageLeftMargin() As Integer
        Get
            Return mvarPageLeftMargin
        End Get
        Set(ByVal value As Integer)
            mvarPageLeftMargin = value
        End Set
    End Property
    Public Property Receiver() As String
        Get
            Return mvarReceiver
        End Get
        Set(ByVal value As String)
            mvarReceiver = value
        End Set
    End Property
    Public Property Sender() As String
        Get
            Return mvarSender
        End Get
        Set(ByVal value As String)
            mvarSender = value
        End Set
    End Property
    Public Property PrintSender() As Boolean
        Get
            Return mvarPrintSender
        End Get
        Set(ByVal value As Boolean)
            mvarPrintSender = value
        End Set
    End Property
    Public Property Sender_Left() As Integer
        Get
            Return mvarSender_Left
        End Get
        Set(ByVal value As Integer)
            mvarSender_Left = value
        End Set
    End Property
    Public Property Sender_Top() As Integer
        Get
            Return mvarSender_Top
        End Get
        Set(ByVal value As Integer)
            mvarSender_Top = value
        End Set
    End Property
    Public Property Receiver_Left() As Integer
        Get
            Return mvarReceiver_Left
        End Get
        Set(ByVal value As Integer)
            mvarReceiver_Left = value
        End Set
    End Property
    Public Property Receiver_Top() As Integer
        Get
            Return mvarReceiver_Top
        End Get
        Set(ByVal value As Integer)
            mvarReceiver_Top = value
        End Set
    End Property
    Public Property Rotate() As Boolean
        Get
            Return mvarRotate
        End Get
        Set(ByVal value As Boolean)
            mvarRotate = value
        End Set
    End Property
    Public Property Sender_Font() As Font
        Get
            Return mvarSender_Font
        End Get
        Set(ByVal value As Font)
            mvarSender_Font = value
        End Set
    End Property
    Public Property Receiver_Font() As Font
        Get
            Return mvarReceiver_Font
        End Get
        Set(ByVal value As Font)
            mvarReceiver_Font = value
        End Set
    End Property
    Public Property PrintImage() As Boolean
        Get
            Return mvarPrintImage
        End Get
        Set(ByVal value As Boolean)
            mvarPrintImage = value
        End Set
    End Property
    Public Property ImageLogoTop() As Integer
        Get
            Return mvarImageLogoTop
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoTop = value
        End Set
    End Property
    Public Property ImageLogoLeft() As Integer
        Get
            Return mvarImageLogoLeft
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoLeft = value
        End Set
    End Property
    Public Property ImageLogoHeight() As Integer
        Get
            Return mvarImageLogoHeight
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoHeight = value
        End Set
    End Property
    Public Property ImageLogoWidth() As Integer
        Get
            Return mvarImageLogoWidth
        End Get
        Set(ByVal value As Integer)
            mvarImageLogoWidth = value
        End Set
    End Property

#End Region


#Region " Implementace operaci objektu"
    '-------------------------------------------------------------------------------------------------------------------------
    '<EhHeader>
    Public Sub Edit()
        ' Snapshot of every field for Cancel. Calling Edit again overwrites the snapshot with the
        ' current values, so only the latest state can be restored.
        old_mvarPage_ID = mvarPage_ID
        ' Numeric and Boolean fields are value types, so the snapshot keeps their values
        ' independently of later property changes.
        old_mvarPageSizeWidth = mvarPageSizeWidth
        old_mvarPageSizeHeight = mvarPageSizeHeight
        old_mvarPageLeftMargin = mvarPageLeftMargin
        old_mvarReceiver = mvarReceiver
        old_mvarSender = mvarSender
        old_mvarPrintSender = mvarPrintSender
        old_mvarSender_Left = mvarSender_Left
        old_mvarSender_Top = mvarSender_Top
        old_mvarReceiver_Left = mvarReceiver_Left
        old_mvarReceiver_Top = mvarReceiver_Top
        old_mvarRotate = mvarRotate
        ' Fonts are kept by reference, so the snapshot holds the same Font objects as the live
        ' fields.
        old_mvarSender_Font = mvarSender_Font
        old_mvarReceiver_Font = mvarReceiver_Font
        old_mvarPrintImage = mvarPrintImage
        old_mvarImageLogoTop = mvarImageLogoTop
        old_mvarImageLogoLeft = mvarImageLogoLeft
        old_mvarImageLogoHeight = mvarImageLogoHeight
        old_mvarImageLogoWidth = mvarImageLogoWidth
        ' Setting the flag after the copy means Cancel and Update only see an edit once the
        ' snapshot is complete.
        mvarIsEdit = True
    End Sub
    '</EhHeader>

    '-------------------------------------------------------------------------------------------------------------------------
    Public Sub Delete()
        ' The mark can be undone by Cancel or by setting IsDeleted to False before Update runs.
        mvarIsDeleted = True
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------
    Public Sub AddNew()
        ' Only marks the object; the uniqueness check and the insert happen later in Update, which
        ' needs Parent to be set.
        mvarIsNew = True
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------
    '<EhHeader>
    Public Sub Cancel()
        ' Cancel always clears the delete and new marks, but field values are restored only when
        ' Edit was called since the last successful save.
        mvarIsDeleted = False
        ' Example: Edit with PageSizeWidth 210, then set it to 220, then Cancel; the width returns
        ' to 210 and IsEdit becomes False.
        If mvarIsEdit Then                              'ošetření dlouhých transakcí, kdy jsou data předefinována z databáze
            mvarPage_ID = old_mvarPage_ID
            mvarPageSizeWidth = old_mvarPageSizeWidth
            mvarPageSizeHeight = old_mvarPageSizeHeight
            mvarPageLeftMargin = old_mvarPageLeftMargin
            mvarReceiver = old_mvarReceiver
            mvarSender = old_mvarSender
            mvarPrintSender = old_mvarPrintSender
            mvarSender_Left = old_mvarSender_Left
            mvarSender_Top = old_mvarSender_Top
            mvarReceiver_Left = old_mvarReceiver_Left
            mvarReceiver_Top = old_mvarReceiver_Top
            mvarRotate = old_mvarRotate
            mvarSender_Font = old_mvarSender_Font
            mvarReceiver_Font = old_mvarReceiver_Font
            mvarPrintImage = old_mvarPrintImage
            mvarImageLogoTop = old_mvarImageLogoTop
            mvarImageLogoLeft = old_mvarImageLogoLeft
            mvarImageLogoHeight = old_mvarImageLogoHeight
            mvarImageLogoWidth = old_mvarImageLogoWidth
            mvarIsEdit = False
        End If
        ' Clearing IsNew does not reset any field, so a cancelled new object keeps the values that
        ' were typed in and is simply no longer queued for insert.
        mvarIsNew = False
    End Sub
    '</EhHeader>

    '-------------------------------------------------------------------------------------------------------------------------
    Public Property IsDeleted() As Boolean
        Get
            Return mvarIsDeleted
        End Get
        Set(ByVal Value As Boolean)
            ' Update clears this after a successful DeletePage; setting it by hand has the same
            ' effect as calling Delete.
            mvarIsDeleted = Value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------------------------------
    '<EhHeader>
    Public Function Update() As Boolean
        ' A new DBEnvelopes instance is created on each call, so nothing from the database layer
        ' is kept between updates.
        Dim dbo As New DBEnvelopes
        ' Stays False when no flag is set, so calling Update on an object with nothing pending
        ' returns False.
        Dim bOk As Boolean = False

        ' The steps run in a fixed order: update, then insert, then delete. An object that is both
        ' edited and new goes through UpdatePage before InsertPage.
        If IsEdit Then
            Try
                ' The current values are saved as they stand; IsEdit is cleared only when the
                ' update reports success.
                If dbo.UpdatePage(Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left, Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth) = False Then
                    ' On failure the message is shown and IsEdit stays True, so a later Update
                    ' sends the same values again.
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    IsEdit = False
                    bOk = True
                End If
            Catch ex As Exception
                ' Rethrowing leaves IsEdit set and skips the insert and delete steps, so the
                ' caller sees the database error with nothing cleared.
                Throw
            End Try
        End If

        ' Parent must be set before an insert or delete, since both steps call into it.
        If IsNew Then
            '   Overeni duplicity zaznamu
            If Parent.IsUnique(Me) Then
                ' IsUnique receives this object itself, so the duplicate test is done by the
                ' collection against its own members.
                Try
                    ' Uses the same argument order as UpdatePage; adding a field means extending
                    ' both calls and the Edit and Cancel copies.
                    If dbo.InsertPage(Page_ID, PageSizeWidth, PageSizeHeight, PageLeftMargin, Receiver, Sender, PrintSender, Sender_Left, Sender_Top, Receiver_Left, Receiver_Top, Rotate, Sender_Font, Receiver_Font, PrintImage, ImageLogoTop, ImageLogoLeft, ImageLogoHeight, ImageLogoWidth) = False Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Else
                        ' Clearing IsNew means a second Update will not insert the same row again.
                        IsNew = False
                        ' bOk is never set back to False, so the result is True when any step
                        ' succeeded, even if a later one failed.
                        bOk = True
                    End If
                Catch ex As Exception
                    Throw
                End Try
            Else
                ' A duplicate ID returns False at once, which skips the delete step even if the
                ' edit step above already saved.
                Return False
            End If
        End If

        ' The delete step runs whether or not the update or insert step succeeded, unless the
        ' duplicate check already returned.
        If IsDeleted Then
            Try
                ' Only Page_ID is passed, so the row is found by that value alone.
                If dbo.DeletePage(Page_ID) = False Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' The object leaves the list only after the database delete succeeds, so a
                    ' failed delete keeps it visible and still marked.
                    Parent.Remove(Me)
                    ' Clearing the mark after removal keeps Dirty from reporting the object as
                    ' pending.
                    IsDeleted = False
                    bOk = True
                End If
            Catch ex As Exception
                Throw
            End Try
        End If
        ' The result tells the caller whether at least one pending change was saved; failures were
        ' already shown to the user in a message box.
        Return bOk
    End Function

    '</EhHeader>
#End Region

End Class
