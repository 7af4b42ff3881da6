Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>An indent's master fields, as btSave_Click fills them.</summary>
    Public Class IndentPreparationDto
        Public Property IN_NO As String
        ''' <summary>
        ''' Blank means a new indent to insert; otherwise it is the serial of the indent to update,
        ''' which must be integer text.
        ''' </summary>
        Public Property INC_SLNO As String
        Public Property IND_DATE As Date
        Public Property INC_TYPE As String
        Public Property INC_REMARK As String
        Public Property OU_CODE As String
        Public Property ST_CODE As String
        Public Property US_CODE As String
        Public Property IND_FINYEAR As String
        Public Property INC_MHCODE As String
        Public Property MultiHospitalCode As String
        Public Property INC_MTCODE As String
        Public Property INN_ORDERFORDAY As Decimal
        ''' <summary>
        ''' Left at its default Date.MinValue, each sale date is saved as NULL; a blank OU_CODE is
        ''' saved as NULL too.
        ''' </summary>
        Public Property IND_SALEFROM As Date
        Public Property IND_SALETO As Date
        Public Property INC_REREQUEST As String
        ''' <summary>
        ''' Starts as an empty list. Each row's Saved and Removed flags decide whether the save
        ''' inserts, updates, deletes or skips it.
        ''' </summary>
        Public Property LisDetial As New List(Of IndentpreparationDetailDTO)
    End Class

    ''' <summary>One item row of an indent; the stocks, rate and discount come as the row's text.</summary>
    Public Class IndentpreparationDetailDTO
        Public Property IT_CODE As String
        Public Property IT_NAME As String
        Public Property INN_QTY As Decimal
        Public Property INN_ORDQTY As Decimal
        Public Property IND_DATE As Date
        Public Property SU_CODE As String
        Public Property INC_DOCODE As String
        Public Property INN_SALEQTY As Decimal
        Public Property INN_FREE As Decimal
        ''' <summary>
        ''' Read with Val on save, so blank or non-numeric text counts as 0; the same holds for
        ''' INN_STQOH, INN_RATE and DISPER.
        ''' </summary>
        Public Property INN_PHQOH As String
        Public Property INN_STQOH As String
        Public Property INN_RATE As String
        Public Property INN_ORIGINALMRP As Decimal
        Public Property DISPER As String
        ''' <summary>
        ''' The row's line number within its indent; it keys updates and deletes, while inserts
        ''' number themselves.
        ''' </summary>
        Public Property ITN_SLNO As String
        Public Property Saved As String
        Public Property Removed As String
    End Class

End Namespace
