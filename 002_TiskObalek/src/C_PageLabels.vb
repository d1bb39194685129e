''' <summary>
''' Holds one label page layout (page size, margins, spacing, row and column counts, font, address)
''' and tracks unsaved changes in memory. Edit copies every field into the old_ fields and sets
''' IsEdit; Cancel restores that copy only while IsEdit is set and clears the IsNew and IsDeleted
''' flags. Dirty is True while any of the three flags is set. Update writes through DBPagesLabel in
''' a fixed order, update then insert then delete, clearing each flag on success, and uses Parent
''' for the uniqueness check and for removal, so Parent must be set before saving a new or deleted
''' record.
''' </summary>
Public Class C_PageLabels
    Private mvarPage_ID As String
    Private mvarAddress As String = ""
    Private mvarPageSizeWidth As Integer
    Private mvarPageSizeHeight As Integer
    Private mvarLeftCornerDistanc As Integer
    Private mvarUpCornerDistanc As Integer
    Private mvarColumnsDistanc As Integer
    Private mvarRowsDistanc As Integer
    Private mvarColumnsCount As Integer
    Private mvarRowsCount As Integer
    Private mvarPageLabelsFont As Font

    'Deklarace proměnných do kterých se uloží hodnoty před jejich "editací"
    Private old_mvarPage_ID As String
    Private old_mvarAddress As String
    Private old_mvarPageSizeWidth As Integer
    Private old_mvarPageSizeHeight As Integer
    Private old_mvarLeftCornerDistanc As Integer
    Private old_mvarUpCornerDistanc As Integer
    Private old_mvarColumnsDistanc As Integer
    Private old_mvarRowsDistanc As Integer
    Private old_mvarColumnsCount As Integer
    Private old_mvarRowsCount As Integer
    Private old_mvarPageLabelsFont As Font


    ''' <summary>
    ''' The three flags are independent; nothing stops more than one being set at once, and Update
    ''' then runs every matching step in turn.
    ''' </summary>
    Private mvarIsNew As Boolean  ''přidání záznamu
    Private mvarIsEdit As Boolean ''editace záznamu
    Private mvarIsDeleted As Boolean ''smazání záznamu
    ''' <summary>
    ''' Update dereferences this for new and deleted records, so leaving it Nothing makes those
    ''' paths throw NullReferenceException.
    ''' </summary>
    Private mvarParent As C_SeznamPagesLabels

    ''' <summary>
    ''' Only the first non-Nothing assignment sticks; any later set, even with the same list, raises
    ''' error vbObjectError + 32144. Assigning Nothing first keeps the field empty, so it can still
    ''' be set later.
    ''' </summary>
    Public Property Parent() As C_SeznamPagesLabels
        Get
            ''vrací rodičovskou kolekci
            Return mvarParent
        End Get
        Set(ByVal value As C_SeznamPagesLabels)
            ''nastaví odkaz na kolekci na kterou se lze odkázat
            If mvarParent Is Nothing Then
                ''pokud je parent ruzny od nothing tak ho nenastaviji
                ''tim ze se nastavi je jasne jeho vlastnictvi ->
                ''•je definovane bud ve kterem soubor žije (dobra praxe === umisteni na disk) anabo v jake kolekci je
                mvarParent = value
            Else
                ''nelze setovat pokud je nastaveno jeste jednou
                ''Err.Raise (number , source , description , helpfile , helpcontext  )
                Err.Raise(vbObjectError + 32144, , "Parent property is read-only")
            End If
        End Set
    End Property

    ''' <summary>
    ''' True for a record that still needs Update: edited, newly added or marked for deletion.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            ''jestliže neco neni ulozeno tak ma zaznam priznk dirty
            If mvarIsEdit = True Or mvarIsNew = True Or mvarIsDeleted = True Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Property IsEdit() As Boolean
        Get
            Return mvarIsEdit
        End Get
        Set(ByVal value As Boolean)
            mvarIsEdit = value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return mvarIsNew
        End Get
        Set(ByVal value As Boolean)
            mvarIsNew = value
        End Set
    End Property

    Public Property Page_ID() As String
        Get
            Return mvarPage_ID
        End Get
        Set(ByVal value As String)
            mvarPage_ID = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return mvarAddress
        End Get
        Set(ByVal value As String)
            mvarAddress = value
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

    Public Property LeftCornerDistanc() As Integer
        Get
            Return mvarLeftCornerDistanc
        End Get
        Set(ByVal value As Integer)
            mvarLeftCornerDistanc = value
        End Set
    End Property

    Public Property UpCornerDistanc() As Integer
        Get
            Return mvarUpCornerDistanc
        End Get
        Set(ByVal value As Integer)
            mvarUpCornerDistanc = value
        End Set
    End Property


    Public Property ColumnsDistanc() As Integer
        Get
            Return mvarColumnsDistanc
        End Get
        Set(ByVal value As Integer)
            mvarColumnsDistanc = value
        End Set
    End Property

    Public Property RowsDistanc() As Integer
        Get
            Return mvarRowsDistanc
        End Get
        Set(ByVal value As Integer)
            mvarRowsDistanc = value
        End Set
    End Property

    Public Property ColumnsCount() As Integer
        Get
            Return mvarColumnsCount
        End Get
        Set(ByVal value As Integer)
            mvarColumnsCount = value
        End Set
    End Property

    Public Property RowsCount() As Integer
        Get
            Return mvarRowsCount
        End Get
        Set(ByVal value As Integer)
            mvarRowsCount = value
        End Set
    End Property

    ''' <summary>
    ''' Derived from the grid, not stored: 8 rows by 3 columns gives 24 labels. Integer arithmetic
    ''' is overflow-checked, so extreme counts throw OverflowException.
    ''' </summary>
    Public ReadOnly Property Labels_Count() As Integer
        Get
            Return mvarRowsCount * mvarColumnsCount
        End Get
    End Property

    Public Property PageLabelsFont() As Font
        Get
            Return mvarPageLabelsFont
        End Get
        Set(ByVal value As Font)
            mvarPageLabelsFont = value
        End Set
    End Property


    ''' <summary>
    ''' Calling Edit again overwrites the saved copy with the current, possibly already changed
    ''' values, so Cancel goes back only to the latest Edit. The font is saved as the same Font
    ''' object, not a copy.
    ''' </summary>
    Public Sub Edit()
        'uložím pokud existují stávající hodnoty

        old_mvarPage_ID = mvarPage_ID
        old_mvarAddress = mvarAddress
        old_mvarPageSizeWidth = mvarPageSizeWidth
        old_mvarPageSizeHeight = mvarPageSizeHeight
        old_mvarLeftCornerDistanc = mvarLeftCornerDistanc
        old_mvarUpCornerDistanc = mvarUpCornerDistanc
        old_mvarColumnsDistanc = mvarColumnsDistanc
        old_mvarRowsDistanc = mvarRowsDistanc
        old_mvarColumnsCount = mvarColumnsCount
        old_mvarRowsCount = mvarRowsCount
        old_mvarPageLabelsFont = mvarPageLabelsFont


        ''nastavím samotnou editaci příznakem je edit
        mvarIsEdit = True
    End Sub

    ''' <summary>
    ''' Only flags the record; the database delete and removal from Parent happen in Update.
    ''' </summary>
    Public Sub Delete()
        ''nastaví se příznakem IsDeleted
        mvarIsDeleted = True
    End Sub

    ''' <summary>
    ''' Only flags the record; nothing is written until Update runs the insert step.
    ''' </summary>
    Public Sub AddNew()
        ''nastaví se příznakem IsNew
        mvarIsNew = True
    End Sub

    ''' <summary>
    ''' Leaves the record with no pending new or delete work; values are restored only when an Edit
    ''' was in progress.
    ''' </summary>
    Public Sub Cancel()

        ''pokud nechceme provést zmenu a stiskneme Cancel 
        mvarIsDeleted = False

        ' For a record that was only added, Cancel keeps the entered values and just drops the
        ' IsNew flag.
        If mvarIsEdit = True Then
            mvarPage_ID = old_mvarPage_ID
            mvarAddress = old_mvarAddress
            mvarPageSizeWidth = old_mvarPageSizeWidth
            mvarPageSizeHeight = old_mvarPageSizeHeight
            mvarLeftCornerDistanc = old_mvarLeftCornerDistanc
            mvarUpCornerDistanc = old_mvarUpCornerDistanc
            mvarColumnsDistanc = old_mvarColumnsDistanc
            mvarRowsDistanc = old_mvarRowsDistanc
            mvarColumnsCount = old_mvarColumnsCount
            mvarRowsCount = old_mvarRowsCount
            mvarPageLabelsFont = old_mvarPageLabelsFont
            mvarIsEdit = False
        End If
        mvarIsNew = False
    End Sub

    ''üroveň přístupu --> tvorba odkazu na různé datová místa 
    Public Property IsDeleted() As Boolean
        Get
            Return mvarIsDeleted
        End Get
        Set(ByVal value As Boolean)
            mvarIsDeleted = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True if at least one step succeeded, so an edit that saves and a delete that fails
    ''' still give True. Database exceptions are rethrown unchanged; a failed call returning False
    ''' shows a message and leaves its flag set so a later Update can try again.
    ''' </summary>
    Public Function Update() As Boolean
        Dim oPageLabelDB As DBPagesLabel
        Dim bOK As Boolean

        oPageLabelDB = New DBPagesLabel
        bOK = False
        If IsEdit = True Then
            Try
                If Not oPageLabelDB.UpdatePage(Me.Page_ID, Me.Address, Me.PageSizeWidth, Me.PageSizeHeight, Me.LeftCornerDistanc, Me.UpCornerDistanc, Me.ColumnsDistanc, Me.RowsDistanc, Me.ColumnsCount, Me.RowsCount, Me.PageLabelsFont) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    IsEdit = False
                    bOK = True
                End If
            Catch
                Throw
            End Try

        End If
        ' A record flagged both edited and new goes through UpdatePage above and then InsertPage
        ' here.
        If IsNew = True Then
            'kontrola zda je zaznam unikatni
            If Me.Parent.IsUnique(Me) Then
                Try
                    If Not oPageLabelDB.InsertPage(Me.Page_ID, Me.Address, Me.PageSizeWidth, Me.PageSizeHeight, Me.LeftCornerDistanc, Me.UpCornerDistanc, Me.ColumnsDistanc, Me.RowsDistanc, Me.ColumnsCount, Me.RowsCount, Me.PageLabelsFont) Then
                        MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                    Else
                        IsNew = False
                        bOK = True
                    End If
                Catch
                    Throw
                End Try
            Else
                ' A duplicate ends Update at once with no message and no insert, and the delete
                ' step below is skipped, even if the edit step already succeeded.
                Return False
            End If
        End If
        If IsDeleted = True Then
            Try
                ' Runs after the insert step, so a record flagged both new and deleted is inserted
                ' and then deleted in the same call.
                If Not oPageLabelDB.DeletePage(Me.Page_ID) Then
                    MsgBox("Změna údajů se nezdařila.", MsgBoxStyle.Exclamation, "Chyba aplikace !")
                Else
                    ' The record leaves the parent list only after the database delete has
                    ' returned True.
                    Me.Parent.Remove(Me)
                    IsDeleted = False
                    bOK = True
                End If
            Catch
                Throw
            End Try

        End If
        ' False when no flag was set, or when every attempted step failed.
        Return bOK
    End Function

End Class
