' Holds the module-wide constants and shared state for the program. These are chart property
' codes, port addresses and register codes, delay and write-count settings, and many public
' scalars and arrays that any routine in the module can read or overwrite. Nothing here runs code.
' The values persist between calls, so a routine that reads one of them depends on whichever
' routine last set it. The loop counter i and the byt array used by b2d and b2h are the ones
' declared here.
Option Explicit On
Imports System.Runtime.InteropServices
Partial Module ProMathLib


    ' CONSTANTS
    Public Const PEP_faAPPENDYDATA As Short = 3276 'Appends a 1 or 2 dimensional array of user-supplied doub
    'values to a stripchart, XY-plot, or oscilloscope plot.
    Public Const PEP_szaAPPENDPOINTLABELDATA As Short = 3277
    Public Const dly As Short = 2
    Public Const ndly As Short = 5

    ''' <summary>
    ''' ba, strg and ctrg are three consecutive addresses (888, 889 and 890), so strg is ba + 1 and
    ''' ctrg is ba + 2.
    ''' </summary>
    Public Const ba As Integer = 888
    Public Const strg As Integer = 889
    Public Const ctrg As Integer = 890
    ''' <summary>
    ''' The write codes wnop_p to wdrhi_p run from 0 to 3, and the read codes rnop_p to rodr5_p are
    ''' the eight consecutive values &amp;HF8 to &amp;HFF, so the two groups never overlap.
    ''' </summary>
    Public Const wnop_p As Integer = &H0
    Public Const wcmdr_p As Integer = &H1
    Public Const wdrlo_p As Integer = &H2
    Public Const wdrhi_p As Integer = &H3
    Public Const rnop_p As Integer = &HF8
    Public Const rcmdr_p As Integer = &HF9
    Public Const rcfgr_p As Integer = &HFA
    Public Const rodr1_p As Integer = &HFB
    Public Const rodr2_p As Integer = &HFC
    Public Const rodr3_p As Integer = &HFD
    Public Const rodr4_p As Integer = &HFE
    Public Const rodr5_p As Integer = &HFF
    ''' <summary>
    ''' cs_H is the single bit &amp;H8, while the clk values use only the low two bits (0 to 3), so
    ''' RST_L equals cs_H plus clk1_H (8 + 3 = 11) and RST_H sets all four low bits (15).
    ''' </summary>
    Public Const cs_L As Integer = 0
    Public Const cs_H As Integer = &H8
    Public Const clk1_H As Integer = &H3
    Public Const clk1_L As Integer = &H2
    Public Const clk0_H As Integer = &H1
    Public Const clk0_L As Integer = &H0
    Public Const RST_L As Integer = &HB
    Public Const RST_H As Integer = &HF

    ' time delay in milliseconds:
    Public Const wt As Short = 20
    ''' <summary>
    ''' wt1 is ten times wt, 200 ms against 20 ms.
    ''' </summary>
    Public Const wt1 As Short = 200

    ''' <summary>
    ''' Each ctrgN equals N Xor 11, for example ctrg4 = 4 Xor 11 = 15 and ctrg11 = 11 Xor 11 = 0, so
    ''' the sixteen constants cover 0 to 15 exactly once.
    ''' </summary>
    Public Const ctrg0 As Short = 11
    Public Const ctrg1 As Short = 10
    Public Const ctrg2 As Short = 9
    Public Const ctrg3 As Short = 8
    Public Const ctrg4 As Short = 15
    Public Const ctrg5 As Short = 14
    Public Const ctrg6 As Short = 13
    Public Const ctrg7 As Short = 12
    Public Const ctrg8 As Short = 3
    Public Const ctrg9 As Short = 2
    Public Const ctrg10 As Short = 1
    Public Const ctrg11 As Short = 0
    Public Const ctrg12 As Short = 7
    Public Const ctrg13 As Short = 6
    Public Const ctrg14 As Short = 5
    Public Const ctrg15 As Short = 4
    ''' <summary>
    ''' An array declared with (16) has upper bound 16, so it holds 17 elements indexed 0 to 16;
    ''' Object variables accept any value and are converted only where they are used.
    ''' </summary>
    Public reg_def_val(16) As Object, treg_def_val(16) As Object, reg9_value, reg2_val, reg2_bval, reg3_val, reg3_bval, reg4_val, reg4_bval As Object
    Public Const prj_ttl As String = "ADS1216/18 Evaluation Software "
    ''' <summary>
    ''' In a comma list, each name without its own As clause takes the type of the next As clause,
    ''' so kx is Short, xt through lsb on a later line are Double, and names before an As Object
    ''' clause are Object.
    ''' </summary>
    Public kx, pga As Short, idac1 As Object, idac2 As Short, idac1_range As Short, idac2_range As Short, idac1_range_v As Short, idac2_range_v As Short
    Public iout1 As Object, iout2 As Double, ofst_cal As Double, gc_cal As Double
    Public wrtg As Short
    Public Const wrt1 As Short = 1
    Public Const wrt10 As Short = 10
    Public Const wrt50 As Short = 50
    Public Const wrt100 As Short = 100
    Public Const wrt200 As Short = 200
    Public Const wrt500 As Short = 500
    Public Const wrt1000 As Short = 1000
    Public Const wrt3000 As Short = 3000
    Public Const wrt5000 As Short = 5000
    Public Const wrt10000 As Short = 10000
    Public dwt As Integer
    Public xt, fsr, negfsr, posfsr, vref, LSB_1, lsb As Double, ctreg_data, DIG_DATA, rram_nod As Object, wreg_sa As Object, rreg_sa As Object, rdatac_nod As Object, rreg_nor As Object
    Public rram_rb As Object, wram_rb As Object
    Public max_inl(8) As Short
    Public odr_data(1024) As Integer
    Public wram_nod As Short, mdm, cnt0, lst_cnt, pga_start As Short, pga_stop As Short, Dr_start As Short, Dr_stop As Short, idac_val As Short, N_points As Short, I_D As Short
    ''' <summary>
    ''' Only sum is Double on this line; every other name here ends in an As Object group and so is
    ''' Object.
    ''' </summary>
    Public ntsteps, DC_start, DC_stop, DC_in, DC_inc, max_delta As Object, t_inc, t_start, t_stop As Object, sum As Double, sum_co, sum_mi, sum_delta, sum_meas, sum_expt As Object
    Public frm_noise_cap, frm_ofst_cap, frm_syscal_cap As String
    Public byte_2, byte_1 As String, byte_cnt, cbyte_cnt As Short, hi_cbyte_address, lo_cbyte_address, hi_byte_address, lo_byte_address As Short
    Public chn, chp, io_dir As Object, IO_data As String, dp, sm, Mux_data, reg2, reg1, reg9, status, statusb As Object, prv, wnd, NK As Short, dxt, xtal_freq As Double, mclk_freq As Integer
    ''' <summary>
    ''' i, j, k and the other Object names on this line are module-wide, so b2d and b2h use this i
    ''' as their loop counter and leave it changed after they return.
    ''' </summary>
    Public dr_cnt, Dr, pdr As Short, ipo, nz, jz, pk As Object, bnk As Short, kk, Ii, i, j, k, jj, k_k As Object, cal As Short, nrz_flag As Object, vlt_flag As Short, rext, r1 As Object, r2, pga1_vlt As Double, soak_time As Integer
    Public data_rate As Double
    Public Drb, dr_lo, dr_hi As String
    Public offset, gc As Double
    Public dv As Short, mean, sigma, pdsum, dsum, vsum, xsum, dx_sum, zsum As Double
    Public ld As Short, no_min As Short, ofst As Double, lix, page As Short
    Public inl_flag As String
    Public drlo_p, drhi_p, hist As Short
    Public offset_r, gc_r As Double
    Public mtv_flag, mv_flag As Object, mt_flag As Short
    Public opt_fflag As Object, opt_cflag As Object, opt_vflag As Short
    Public Const init_cond As Integer = 7
    Public Const progl_inith As Integer = 3
    Public Const progh_initl As Integer = 15
    Public v_flag As Object, i_flag As Short, cmr_single_flag As Object, cmr_all_flag As Short, single_flag As Object, all_flag As Short, cal_flag As Short
    Public key_p As Short
    Public ibon_flag As Short, vref_hi_flag As Object, vref_en_flag As Short
    Public wbs As Double, dfv As Double, pxf As Double, prext As Object, pvref As Double, hs_en As Short
    Public fval As Object, cval As Object, vval As Object
    Public intrv As Integer
    Public maxpoint, minpoint As Double
    Public save_lin_data As Short
    Public cnt, fundbin As Short, maxsig As Double, sigpower As Double, NumHarm As Integer, Harm As Double, MaxNoise, NoisePower As Double
    Public SNRPower, SNR, THD, SINAD, SFDR As Double
    Public Bin0 As Integer, PeakTest As Double, LowPeak As Double, HighPeak As Double, GlobShowHarm As Short, Gbin As Short, Gdcbin As Short, GNH As Short
    Public WrtBuf As String, ReadBuf As String
    Public Oven_Device As Short
    Public dvm_Device As Short
    Public dvm2_Device As Short
    Public ps_Device As Short
    Public calvirel_Device As Short
    Public Sensor_Device As Short
    Public Device As Short


    ' Double Arrays
    Public opc(100) As Double
    Public r_data(100) As Object
    ''' <summary>
    ''' b2h fills byt(1) upward with one hex digit per four input bits, so the upper bound of 10
    ''' limits b2h to input of at most 40 bits.
    ''' </summary>
    Public byt(10) As String
    Public od(10000) As Double
    Public xr(10000) As Double
    Public xi(10000) As Short
    Public dx(10000) As Double
    Public dx1(10000) As Double
    Public rdat1(8) As Short
    Public rdat2(8) As Short
    Public rdat3(8) As Short
    Public rdat4(8) As Short
    Public rdat5(8) As Short
    Public rdat6(8) As Short

    Public dataX(10000) As Double
    Public dataY(10000) As Double
    Public dataYf(10000) As Double
    Public datahist(1000) As Double
    '   Declarations for windows
    Public wind(8192) As Double
    Public V_DC(32) As Double
    Public ofst_err(8) As Double
    Public g_err(8) As Double
    Public out_put(2048) As Double
    Public out_avg(2048) As Double
    Public in_put(2048) As Short
    Public expt_val(2048) As Double
    Public meas_val(2048) As Short, meas_val_lo(2048) As Short, meas_val_bg(2048) As Short
    Public delta(2048) As Double
    Public inl_Renamed(2048) As Short
    Public cmr(8) As Double
    Public save_str(2048) As String
    Public temp_val(256) As Double
    ''' <summary>
    ''' Two-dimensional arrays take both bounds inclusively, so wrtd(8, 2048) is 9 by 2049 elements
    ''' and meas_val1(3, 256) is 4 by 257.
    ''' </summary>
    Public wrtd(8, 2048) As Short
    Public d_ratio(8, 2048) As Short
    Public rnd_dat(256) As Double
    Public flash_data(32, 128) As Double
    Public ram_data(128) As Object, ram_byt(128) As String
    Public reg_d(32) As Object, reg_byt(32) As String
    Public meas_val1(3, 256) As Short, meas_val2(3, 256) As Short, delta1(3, 256) As Double, delta2(3, 256) As Double, match(3, 256) As Short

End Module
