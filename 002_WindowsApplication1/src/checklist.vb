''' <summary>
''' Declares only shared state, with no methods: public values that any code in the program can read
''' or set, and private flags and counters that only code inside this module can reach.
''' </summary>
Module checklist
    Public intermedio_Attivo = False
    Public repeat_sound = ""
    Private d1000b = False
    Private d750b = False
    Private d500b = False
    Private d400b = False
    Private d300b = False
    Private d250b = False
    Private d200b = False
    Private d150b = False
    Private d100b = False
    Private d50b = False
    Private d30b = False
    Private d20b = False
    Private landAvviso = False
    Private landingAvviso = False
    Private avviso_luci = 0
    Private avviso_baro = 0
    Private avviso_taxi_speed = 0
    Private avviso_taxi_speed2 = 0
    Public latArrivo = 200
    Public lonArrivo = 200

End Module
