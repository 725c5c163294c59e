' Stand-in for the maker's tag layout library (MELLELIO.CabineTrack.TagStructure). A 128-bit shipping
' tag here is 32 hex digits: the first two are the ASCII code of the type letter ("56" is V), the other
' 30 are the sequence number in decimal digits, e.g. 56000000000000000000000000001001 is V tag 1001.
Imports System.Globalization
Imports RenleTro

Namespace MELLELIO.CabineTrack.TagStructure

    Public Class Tag128Shipping
        Inherits EPCTag

        Public ReadOnly Property TagType As String
        Public ReadOnly Property SeqId As Long

        Private Sub New(hex As String, tagType As String, seqId As Long)
            MyBase.New(hex)
            Me.TagType = tagType
            Me.SeqId = seqId
        End Sub

        ''' <summary>The shipping tag the hex text holds, or Nothing when it is not one.</summary>
        Public Shared Function TryConvertTagHexToTag128Shipping(hex As String) As Tag128Shipping
            If hex Is Nothing OrElse hex.Length <> 32 Then Return Nothing
            Dim typeCode As Integer
            Dim seqId As Long
            If Not Integer.TryParse(hex.Substring(0, 2), NumberStyles.HexNumber, CultureInfo.InvariantCulture, typeCode) OrElse
               typeCode < AscW("A"c) OrElse typeCode > AscW("Z"c) OrElse
               Not Long.TryParse(hex.Substring(2), NumberStyles.None, CultureInfo.InvariantCulture, seqId) Then
                Return Nothing
            End If
            Return New Tag128Shipping(hex, ChrW(typeCode).ToString(), seqId)
        End Function
    End Class

    Public NotInheritable Class Tag128ShippingFactory
        ''' <summary>Makes the reader build a shipping tag for each read that holds one.</summary>
        Public Shared Sub Register()
            EPCTag.Factory = Function(hex) If(CType(Tag128Shipping.TryConvertTagHexToTag128Shipping(hex), EPCTag), New EPCTag(hex))
        End Sub
    End Class

End Namespace
