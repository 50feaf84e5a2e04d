''' <summary>
''' Sets fixed byte lengths for several record kinds and allocates one module-wide byte buffer per
''' buffered kind, each sized to its length.
''' </summary>
Friend Module MStructure
  ''' <summary>
  ''' Each expression multiplies and divides by eight, leaving the count unchanged: 66 * 8 / 8 gives
  ''' 66.
  ''' </summary>
  Public Const SSBLength As Integer = 66 * 8 / 8
  Public Const DSALength As Integer = 160 * 8 / 8
  Public Const SSMLength As Integer = 154 * 8 / 8
  Public Const SSFLength As Integer = 2416 * 8 / 8
  Public Const SSELength As Integer = 192 * 8 / 8
  Public Const DSILength As Integer = 8640 * 8 / 8

  ''' <summary>
  ''' Visual Basic array declarations give the upper index, so Length - 1 yields exactly Length
  ''' bytes: 154 elements, indexed 0 to 153.
  ''' </summary>
  Public bufSSM(SSMLength - 1) As Byte
  Public bufSSB(SSBLength - 1) As Byte
  Public bufDSA(DSALength - 1) As Byte
  Public bufSSF(SSFLength - 1) As Byte
  Public bufSSE(SSELength - 1) As Byte
End Module
