' Lets the user preview a video capture device, save one frame as a timestamped JPEG in the
' application's Picture folder, and show that frame on the form. Start picks a preferred camera if
' it is listed, starts the preview and sets myCapture. Capture works only after that, and it
' stores the saved path in myFormParameterStrA, which is otherwise reset to empty. A non-blank
' LbDevice means a device list was found, so Exit and Ok stop the preview only in that case.
Imports VidGrab

Public Class Frm_webcam
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_webcam_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        myFormParameterStrA = ""
        VideoGrabber.Visible = False
        Picture.Visible = False
        myCapture = False
        LbDevice.Text = ""
    End Sub

    ''' <summary>
    ''' Capture is allowed only while this is True, which is set only after StartPreview succeeds
    ''' and reset to False on any start error.
    ''' </summary>
    Dim myCapture As Boolean = False
    Private Sub BtnStart_Click(sender As System.Object, e As System.EventArgs) Handles BtnStart.Click
        Try
            Dim sikeydv As Integer
            ' Looks up the named camcorder in the device list; -1 means it was not found, so the
            ' grabber's current device is left as it is.
            sikeydv = VideoGrabber.FindIndexInListByName(VideoGrabber.VideoDevices, _
            "Microsoft DV Camera and VCR - JVC GR DVL357EG Camcorder DV (WDM)", False, True)
            If sikeydv > -1 Then
                VideoGrabber.VideoDevice = sikeydv
            End If

            LbDevice.Text = VideoGrabber.VideoDevices
            ' A blank device list means there is no camera, so the handler returns before the
            ' preview starts and myCapture stays False.
            If Trim(LbDevice.Text).Length = 0 Then
                myFormParameterStrA = ""
                LbDevice.Text = ""
                Exit Sub
            End If

            Dim myFileCaptureWidth, myFileCaptureHeight As Integer
            myFileCaptureWidth = 249 : myFileCaptureHeight = 279

            VideoGrabber.FrameCaptureWidth = myFileCaptureWidth
            VideoGrabber.FrameCaptureHeight = myFileCaptureHeight
            ' Asks for a 249 by 279 frame capture and lets the grabber fall back to the nearest
            ' supported video size.
            VideoGrabber.UseNearestVideoSize(myFileCaptureWidth, myFileCaptureHeight, True)

            VideoGrabber.StartPreview()
            VideoGrabber.Visible = True
            myCapture = True

        Catch ex As Exception
            myCapture = False
            LbDevice.Text = ""
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        If Trim(LbDevice.Text).Length > 0 Then
            VideoGrabber.StopPreview()
        End If
        myFormParameterStrA = ""
        Me.Close()
    End Sub

    Private Sub BtnCapture_Click(sender As System.Object, e As System.EventArgs) Handles BtnCapture.Click
        Dim YearV, MonthV, DayV, HourV, MinuteV, SecondV, ImgFilenm As String
        If myCapture = False Then
            Exit Sub
        End If
        If Trim(LbDevice.Text).Length = 0 Then
            myFormParameterStrA = ""
            Exit Sub
        End If
        Try

            YearV = Now.Year
            MonthV = Now.Month
            ' Pads single-digit parts with a leading zero, so month 3 becomes "03" and the names
            ' sort by time; two captures in the same second get the same name.
            If Len(Trim(MonthV)) = 1 Then MonthV = "0" & MonthV
            DayV = Now.Day
            If Len(Trim(DayV)) = 1 Then DayV = "0" & DayV

            HourV = Now.Hour
            If Len(Trim(HourV)) = 1 Then HourV = "0" & HourV
            MinuteV = Now.Minute
            If Len(Trim(MinuteV)) = 1 Then MinuteV = "0" & MinuteV
            SecondV = Now.Second
            If Len(Trim(SecondV)) = 1 Then SecondV = "0" & SecondV

            ImgFilenm = IO.Path.Combine(Application.StartupPath, "Picture", "IMG" & YearV & MonthV & DayV & HourV & MinuteV & SecondV & ".jpg")
            VideoGrabber.CaptureFrameTo(VidGrab.TFrameCaptureDest.fc_JpegFile, ImgFilenm)
            ' Keeps the previous image so it can be disposed after it is replaced.
            Dim oldImg As Image = Picture.Image
            Picture.Image = Image.FromFile(ImgFilenm)
            If oldImg IsNot Nothing Then oldImg.Dispose()
            myFormParameterStrA = ImgFilenm
            Picture.Visible = True
        Catch ex As Exception
            Picture.Visible = False
            myFormParameterStrA = ""
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike Exit, Ok keeps myFormParameterStrA when a device was found, so a captured path is not
    ''' cleared when the form closes.
    ''' </summary>
    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        If Trim(LbDevice.Text).Length = 0 Then
            myFormParameterStrA = ""
        Else
            VideoGrabber.StopPreview()
        End If
        Me.Close()
    End Sub

End Class
