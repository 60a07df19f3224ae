''' <summary>
''' Holds status values in public fields with no logic of its own, so callers set and read each
''' field directly.
''' </summary>
Public Class bhOrbStatus


    Public sc_state As Byte = 0
    Public sc_diag_code As Byte = 0
    Public active_mha_msg_ref As Byte = 0
    Public sat_in_view As Byte = 0
    Public gwy_quan As Byte = 0

    ''' <summary>
    ''' Starts as Nothing, as does gw_priorities, so a caller must assign an array before indexing
    ''' either one.
    ''' </summary>
    Public gw_ids() As Byte
    Public gw_priorities() As Byte

    Public queued_ob_msgs As Byte = 0
    Public queued_ib_msgs As Byte = 0

    Public week_bytes As Integer = 0
    Public time_bytes As Integer = 0

    Public total_sats As Byte = 0
    Public stored_sats As Byte = 0

    Public check_errs As Byte = 0
End Class
