Namespace ValvaVik
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ExportOscilloscopePlotToImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrSTM As System.Windows.Forms.Timer
    Friend WithEvents ShowMeHowToUseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelfValidateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputLineCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbOutputLineCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SensorCheckUtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SensorThresholdManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FormatJALROTECMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetARMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DEBUGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DigitalStimulusCaptureDSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventGenerationEGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalStimulusCaptureAndResponseDSCARToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EventGenerationPulseTrainEGPTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitalStimulusResponseEchoDSREToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DSCToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EGToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DSCARToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EGPTToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DSREToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SCUToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents STMToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DebugToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionsToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProofToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelfCertifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelfCertifyWithTheProofRepositoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCursorA As System.Windows.Forms.Label
    Friend WithEvents lblCursorB As System.Windows.Forms.Label
    Friend WithEvents lblMeasure As System.Windows.Forms.Label
    Friend WithEvents SetSensorThresholdsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaptureTimingDataWithDigitalStimulsCaptureDSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateEventsWithEventGenerationEGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulateAHumanStimulusReponseWithMillisecondAccuracyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelfValidateMyExperimentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseTheProofRepositoryToSelfCertifyMyStudyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckInputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckOutputLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseTheSensorCheckUtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetProgramOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
