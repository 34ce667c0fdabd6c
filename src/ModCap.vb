Imports DirectX.Capture
''' <summary>
''' Active2 is a Structure, so copying CaptureInformation2 into a local gives a separate copy whose
''' changes never reach the shared one.
''' </summary>
Module ModCap

  'This structure will hold most of the information that we'll access on Form1
  Public Structure Active2

    ''' <summary>
    ''' We only need to keep track of one Capture at any given time,
    ''' so we'll keep it here
    ''' </summary>
    Dim Camera As DirectX.Capture.Filter
    Dim CaptureInfo As DirectX.Capture.Capture
    Dim Counter As Integer
    Dim CounterFrames As Integer
    Dim PathVideo As String
  End Structure

  ''' <summary>
  ''' We'll create some instances of Structures that we'll use globally
  ''' </summary>
  Public CaptureInformation2 As Active2


  ''' <summary>
  ''' Create an instance of the Filters class, which will identify all DirectShow
  ''' filters, capture devices, compressors, etc.
  ''' </summary>
  Public Dispositivos As New Filters

End Module
