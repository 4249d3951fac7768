''' <summary>
''' Holds the program-wide settings used to build a machine configuration: one settings object per
''' section (stepping, the x, y and z axes, and general laser and control values), default pin
''' strings, a speed-map table, a serial port name and a list of outgoing byte packets. Two
''' YAML-style template strings contain $name$ placeholders whose names match these properties, with
''' the object name as prefix, e.g. $x_achse_steps_per_mm$ for x_achse.steps_per_mm. Every member is
''' Public in a Module, so all code in the project reads and writes the same single copies, without
''' qualification and without locking. The settings objects are created with New at declaration, so
''' they are never Nothing unless reassigned, but their numbers start at zero and their strings at
''' Nothing until filled.
''' </summary>
Module Global_Var
    ''' <summary>
    ''' Raw configuration text lines; stays Nothing until some code assigns an array, so check for
    ''' Nothing or an empty array before indexing.
    ''' </summary>
    Public Read_config_lines As String()
    ''' <summary>
    ''' Values for the stepping section plus the shared disable pin; their template placeholders
    ''' carry no prefix, e.g. $idle_ms$ and $pulse_us$.
    ''' </summary>
    Public Stepping As New Stepping_
    ''' <summary>
    ''' Values for the x block of the templates, whose placeholders take the form
    ''' $x_achse_&lt;property&gt;$; y_achse and z_achse follow the same pattern with their own
    ''' prefixes, so renaming a property breaks its match with the template text.
    ''' </summary>
    Public x_achse As New X_achse_
    Public y_achse As New Y_achse_
    Public z_achse As New Z_achse_
    ''' <summary>
    ''' General values that land in several template sections: coolant delay_ms, Laser pwm_hz and
    ''' speed_map, start must_home, and the control reset and macro pins.
    ''' </summary>
    Public allgemein As New allgemein_
    ''' <summary>
    ''' Shared list of packets; it starts empty and, being module-level, keeps its entries for the
    ''' life of the program until some code removes them.
    ''' </summary>
    Public send_data As New List(Of senddata_)

    ''' <summary>
    ''' Table named speed_map with no columns defined here; rows with values can only be added after
    ''' columns exist, otherwise DataTable rejects them.
    ''' </summary>
    Public speed_map_table As New DataTable("speed_map")

    ''' <summary>
    ''' Default reset pin text in the same pin:low:pu form that Originfile uses for feed_hold_pin
    ''' and cycle_start_pin; Originfile2 writes reset_pin as plain gpio.25 with no modifiers.
    ''' </summary>
    Public Reset_port As String = "gpio.25:low:pu"
    ''' <summary>
    ''' Default probe pin text; both templates keep the probe section commented out and neither has
    ''' a placeholder for a probe pin.
    ''' </summary>
    Public Probe_Port As String = "gpio.22:high"
    ''' <summary>
    ''' Same literal the templates use for unassigned pins, e.g. macro1_pin: NO_PIN and mist_pin:
    ''' NO_PIN.
    ''' </summary>
    Public No_pin As String = "NO_PIN"

    ''' <summary>
    ''' General settings not tied to one axis; strings stay Nothing and integers zero until
    ''' assigned.
    ''' </summary>
    Public Class allgemein_
        ''' <summary>
        ''' Matches $delay_ms$ under coolant.
        ''' </summary>
        Public Property delay_ms As Integer
        ''' <summary>
        ''' Matches $pwm_hz$ under Laser.
        ''' </summary>
        Public Property pwm_hz As Integer
        ''' <summary>
        ''' Kept as text rather than Boolean, so whatever string is stored is what sits at
        ''' $must_home$.
        ''' </summary>
        Public Property must_home As String
        ''' <summary>
        ''' Several entries for the single $speed_map$ line in Originfile; Originfile2 fixes that
        ''' line to 0=0.000% 1000=100.000%, i.e. space-separated value=percent pairs.
        ''' </summary>
        Public Property speed_map As New List(Of String)

        ''' <summary>
        ''' Originfile places $reset_pin$ as the whole reset_pin value, so this holds a complete pin
        ''' spec such as the Reset_port default.
        ''' </summary>
        Public Property Reset_pin As String
        ''' <summary>
        ''' No template contains a probe placeholder; the probe section is commented out in both.
        ''' </summary>
        Public Property Probe_pin As String
        ''' <summary>
        ''' Originfile names its macro0_pin placeholder $fire_pin$, which differs from this property
        ''' name.
        ''' </summary>
        Public Property Firebutton_pin As String
        ''' <summary>
        ''' Originfile marks its macro0 slot as &amp;firemacro&amp;, delimited by ampersands instead
        ''' of the dollar signs used by all other placeholders.
        ''' </summary>
        Public Property firemacro As String
    End Class

    ''' <summary>
    ''' Settings for one axis; Y_achse_ and Z_achse_ declare the same seventeen properties as
    ''' separate types, so a new axis setting has to be added to all three classes and to the
    ''' matching placeholders in the templates.
    ''' </summary>
    Public Class X_achse_
        Public Property steps_per_mm As Double
        Public Property max_rate_mm_per_min As Double
        Public Property acceleration_mm_per_sec2 As Double
        Public Property max_travel_mm As Double
        ''' <summary>
        ''' Text rather than Boolean; the stored string appears unchanged at $x_achse_soft_limits$.
        ''' </summary>
        Public Property soft_limits As String
        ''' <summary>
        ''' Matches homing cycle; an Integer, so a fractional entry cannot be held.
        ''' </summary>
        Public Property cycle As Integer
        Public Property mpos_mm As Double
        Public Property feed_mm_per_min As Double
        Public Property seek_mm_per_min As Double
        Public Property settle_ms As Integer
        Public Property seek_scaler As Double
        Public Property feed_scaler As Double
        ''' <summary>
        ''' The template line is limit_neg_pin: gpio.36:$x_achse_limit_neg_pin$, so this property
        ''' holds only the part after gpio.36:, not a full pin name.
        ''' </summary>
        Public Property limit_neg_pin As String
        Public Property hard_limits As String
        ''' <summary>
        ''' The template writes direction_pin: I2SO.2:$x_achse_direction_pin$, so only the suffix
        ''' after I2SO.2: belongs here; storing a full pin name would double the pin part.
        ''' </summary>
        Public Property direction_pin As String
        ''' <summary>
        ''' Originfile has a placeholder for this; Originfile2 has no positive_direction line for x
        ''' at all and writes false directly for y and z.
        ''' </summary>
        Public Property positive_direction As String
        ''' <summary>
        ''' Used by Originfile only; Originfile2 has no pulloff_mm line for x and writes fixed
        ''' 10.000 for y and 5.000 for z.
        ''' </summary>
        Public Property pulloff_mm As Double

    End Class

    ''' <summary>
    ''' Same layout as X_achse_, filling the y block through $y_achse_...$ placeholders.
    ''' </summary>
    Public Class Y_achse_
        Public Property steps_per_mm As Double
        Public Property max_rate_mm_per_min As Double
        Public Property acceleration_mm_per_sec2 As Double
        Public Property max_travel_mm As Double
        Public Property soft_limits As String
        Public Property cycle As Integer
        Public Property mpos_mm As Double
        Public Property feed_mm_per_min As Double
        Public Property seek_mm_per_min As Double
        Public Property settle_ms As Integer
        Public Property seek_scaler As Double
        Public Property feed_scaler As Double
        ''' <summary>
        ''' Suffix after gpio.35: in the template line.
        ''' </summary>
        Public Property limit_neg_pin As String
        Public Property hard_limits As String
        ''' <summary>
        ''' Suffix after I2SO.5:, the y direction output.
        ''' </summary>
        Public Property direction_pin As String
        Public Property positive_direction As String
        Public Property pulloff_mm As Double
    End Class

    ''' <summary>
    ''' Same layout as X_achse_, filling the z block through $z_achse_...$ placeholders.
    ''' </summary>
    Public Class Z_achse_
        Public Property steps_per_mm As Double
        Public Property max_rate_mm_per_min As Double
        Public Property acceleration_mm_per_sec2 As Double
        Public Property max_travel_mm As Double
        Public Property soft_limits As String
        Public Property cycle As Integer
        Public Property mpos_mm As Double
        Public Property feed_mm_per_min As Double
        Public Property seek_mm_per_min As Double
        Public Property settle_ms As Integer
        Public Property seek_scaler As Double
        Public Property feed_scaler As Double
        ''' <summary>
        ''' Suffix after gpio.34: in the template line.
        ''' </summary>
        Public Property limit_neg_pin As String
        Public Property hard_limits As String
        ''' <summary>
        ''' Suffix after I2SO.4:, the z direction output.
        ''' </summary>
        Public Property direction_pin As String
        Public Property positive_direction As String
        Public Property pulloff_mm As Double
    End Class

    ''' <summary>
    ''' Stepping timings, in the units their names carry, plus the disable pin that the templates
    ''' place under axes rather than stepping.
    ''' </summary>
    Public Class Stepping_
        Public Property idle_ms As Integer
        Public Property pulse_us As Integer
        Public Property dir_delay_us As Integer
        Public Property disable_delay_us As Integer

        ''' <summary>
        ''' The template writes I2SO.0:$shared_stepper_disable_pin$, so only the suffix after
        ''' I2SO.0: belongs here.
        ''' </summary>
        Public Property shared_stepper_disable_pin As String
    End Class
    ''' <summary>
    ''' Template with a placeholder for every axis, stepping and general property, including
    ''' positive_direction, pulloff_mm, speed_map, reset_pin and $fire_pin$, while step pins, I2S
    ''' pins, laser output and user outputs are fixed text. Inline comments sit only in the top
    ''' header and pin map, so a placeholder line holds nothing but its value. Uses line breaks
    ''' exactly as typed in source.
    ''' </summary>
    Public Originfile As String = "# Basic configuration file for X/Y Laser using 1.8ºNEMA motors
# at 16 microSteps and 16 Tooth pulleys

board: Garsatra
name: CALTADOR.de
meta: 20/11/2023

kinematics:
  Cartesian:

stepping:
  engine: I2S_STATIC
  idle_ms: $idle_ms$
  pulse_us: $pulse_us$
  dir_delay_us: $dir_delay_us$
  disable_delay_us: $disable_delay_us$
axes:
  shared_stepper_disable_pin: I2SO.0:$shared_stepper_disable_pin$
  x:
    steps_per_mm: $x_achse_steps_per_mm$
    max_rate_mm_per_min: $x_achse_max_rate_mm_per_min$
    acceleration_mm_per_sec2: $x_achse_acceleration_mm_per_sec2$
    max_travel_mm: $x_achse_max_travel_mm$
    soft_limits: $x_achse_soft_limits$
    homing:
      cycle: $x_achse_cycle$
      positive_direction: $x_achse_positive_direction$
      mpos_mm: $x_achse_mpos_mm$
      feed_mm_per_min: $x_achse_feed_mm_per_min$
      seek_mm_per_min: $x_achse_seek_mm_per_min$
      settle_ms: $x_achse_settle_ms$
      seek_scaler: $x_achse_seek_scaler$
      feed_scaler: $x_achse_feed_scaler$
    motor0:
      limit_neg_pin: gpio.36:$x_achse_limit_neg_pin$
      hard_limits: $x_achse_hard_limits$
      pulloff_mm: $x_achse_pulloff_mm$
      stepstick:
        step_pin: I2SO.1
        direction_pin: I2SO.2:$x_achse_direction_pin$

  y:
    steps_per_mm: $y_achse_steps_per_mm$
    max_rate_mm_per_min: $y_achse_max_rate_mm_per_min$
    acceleration_mm_per_sec2: $y_achse_acceleration_mm_per_sec2$
    max_travel_mm: $y_achse_max_travel_mm$
    soft_limits: $y_achse_soft_limits$
    homing:
      cycle: $y_achse_cycle$
      positive_direction: $y_achse_positive_direction$
      mpos_mm: $y_achse_mpos_mm$
      feed_mm_per_min: $y_achse_feed_mm_per_min$
      seek_mm_per_min: $y_achse_seek_mm_per_min$
      settle_ms: $y_achse_settle_ms$
      seek_scaler: $y_achse_seek_scaler$
      feed_scaler: $y_achse_feed_scaler$

    motor0:
      limit_neg_pin: gpio.35:$y_achse_limit_neg_pin$
      hard_limits: $y_achse_hard_limits$
      pulloff_mm: $y_achse_pulloff_mm$
      stepstick:
        step_pin: I2SO.6
        direction_pin: I2SO.5:$y_achse_direction_pin$
 
  z:
    steps_per_mm: $z_achse_steps_per_mm$
    max_rate_mm_per_min: $z_achse_max_rate_mm_per_min$
    acceleration_mm_per_sec2: $z_achse_acceleration_mm_per_sec2$
    max_travel_mm: $z_achse_max_travel_mm$
    soft_limits: $z_achse_soft_limits$
    homing:
      cycle: $z_achse_cycle$
      positive_direction: $z_achse_positive_direction$
      mpos_mm: $z_achse_mpos_mm$
      feed_mm_per_min: $z_achse_feed_mm_per_min$
      seek_mm_per_min: $z_achse_seek_mm_per_min$
      settle_ms: $z_achse_settle_ms$
      seek_scaler: $z_achse_seek_scaler$
      feed_scaler: $z_achse_feed_scaler$

    motor0:
      limit_neg_pin: gpio.34:$z_achse_limit_neg_pin$
      hard_limits: $z_achse_hard_limits$
      pulloff_mm: $z_achse_pulloff_mm$
      stepstick:
        step_pin: I2SO.3 
        direction_pin: I2SO.4:$z_achse_direction_pin$
        
i2so:
  bck_pin: gpio.16
  data_pin: gpio.21
  ws_pin: gpio.17

  
control:
  safety_door_pin: gpio.14:high:pu
  reset_pin: $reset_pin$
  feed_hold_pin: gpio.26:low:pu
  cycle_start_pin: gpio.27:low:pu
  macro0_pin: $fire_pin$
  macro1_pin: NO_PIN
  macro2_pin: NO_PIN
  macro3_pin: NO_PIN

macros:
  startup_line0:
  startup_line1:
  macro0:&firemacro&
  macro1:
  macro2:
  macro3:

coolant:
  flood_pin: gpio.23
  mist_pin: NO_PIN
  delay_ms: $delay_ms$

#probe:
#  pin: gpio.22
#  check_mode_start: false

Laser:
  pwm_hz: $pwm_hz$
  output_pin: gpio.32
  enable_pin: I2SO.7
  disable_with_s0: false
  s0_with_disable: false
  tool_num: 0
  speed_map: $speed_map$

#PWM:
#  direction_pin: NO_PIN
#  spinup_ms: 1000
#  spindown_ms: 1000
  
user_outputs:
  analog0_pin: NO_PIN
  analog1_pin: NO_PIN
  analog2_pin: NO_PIN
  analog3_pin: NO_PIN
  analog0_hz: 5000
  analog1_hz: 5000
  analog2_hz: 5000
  analog3_hz: 5000
  digital0_pin: NO_PIN
  digital1_pin: NO_PIN
  digital2_pin: NO_PIN
  digital3_pin: NO_PIN

start:
  must_home: $must_home$


#Garsatra v1.0 pinMap

# X- gpio.36
# Z- gpio.34
# Y- gpio.35
# Probe gpio.22

# I2C_SDA gpio.0
# I2C_SCL gpio.4
# I2S_BCK gpio.16
# I2S_WS gpio.17
# I2S_DATA gpio.21

# XYZ_EN I2SO.0
# X_STEP I2SO.1
# X_DIR I2SO.2
# Z_STEP I2SO.3
# Z_DIR I2SO.4
# Y_STEP I2SO.6
# Y_DIR I2SO.5

# Flood_pin gpio.23
# Laser enable I2SO.7
# Laser output PWM gpio.32

"

    ''' <summary>
    ''' Variant of Originfile with German and English inline comments after many values. It has
    ''' fewer placeholders: x lacks positive_direction and pulloff_mm, y and z positive_direction
    ''' and pulloff_mm are literal, control pins and macros are fixed or empty, and speed_map is
    ''' literal, so values in those properties never appear in this text.
    ''' </summary>
    Public Originfile2 As String = "# Basic configuration file for X/Y Laser using 1.8ºNEMA motors
# at 16 microSteps and 16 Tooth pulleys

board: Garsatra
name: CALTADOR.de
meta: 20/11/2023

kinematics:
  Cartesian:

stepping:                                                     # Ab hier werden die Stepper konfiguriert | The steppers are configured from here   
  engine: I2S_STATIC                                            # Nicht ändern! | do not change!
  idle_ms: $idle_ms$                                            # Wie viele ms soll der Stepper aktiv sein? (255 = Dauerhaft) | How long in ms should the stepper be active (255 = permanent)      
  pulse_us: $pulse_us$                                          # Dauer der Steppulse | Duration of the stepping pulses          
  dir_delay_us: $dir_delay_us$                                        # Dauer des Richtungswechsels | Duration of the change of direction   
  disable_delay_us: $disable_delay_us$                                   # Hochfahrzeit der Stepepr nach Deaktivierung | Stepper start-up time after deactivation    
axes:                                                         # Ab hier werden die Achsen konfiguriert | The axes are configured from here   
  shared_stepper_disable_pin: I2SO.0:$shared_stepper_disable_pin$           # Alle Stepper deaktivieren | Deactivate all steppers
  x:                                                            # Ab hier wird die X-Achse konfiguriert | The X-axis is configured from here
    steps_per_mm: $x_achse_steps_per_mm$                                           # Schritte pro mm (Formel: Hinterlegte Schritte * gefahrene mm / gemessende mm)| Steps per mm (formula: stored steps * traveled mm / measured mm)
    max_rate_mm_per_min: $x_achse_max_rate_mm_per_min$                                  # Maximale Geschwindigkeit der Achse | Maximum speed of the axis
    acceleration_mm_per_sec2: $x_achse_acceleration_mm_per_sec2$                              # Maximale Beschleunigung der Achse | Maximum acceleration of the axis
    max_travel_mm: $x_achse_max_travel_mm$                                          # Maximaler Arbeitsbereich der Achse | Maximum working range of the axis
    soft_limits: $x_achse_soft_limits$                                    # Verhindert Überschreitung von max-travel-mm | Prevents max-travel-mm from being exceeded
    homing:                                                   # Ab hier wird das Achsen (X) Homing konfiguriert | The Axen (X) homing is configured from here
      cycle: $x_achse_cycle$                                    # Wie oft soll die Achse sich homing | How often should the axle homing
      mpos_mm: $x_achse_mpos_mm$                                            # Setzt die Maschinenposition nach dem homing | Sets the machine position after homing
      feed_mm_per_min: $x_achse_feed_mm_per_min$                                  # Geschwindigkeit des 2 homing Vorganges | Speed of the 2 homing process
      seek_mm_per_min: $x_achse_seek_mm_per_min$                                 # Geschwindigkeit beim ersten suchen der Endschalter | Speed when first searching for the limit switches
      settle_ms: $x_achse_settle_ms$                                            # Pausenzeiten während des homing | Break times during homing
      seek_scaler: $x_achse_seek_scaler$                                        # Multiplikator der Achse, um sich weiter als max.travel zu bewegen | Multiplier of the axis to move further than max.travel
      feed_scaler: $x_achse_feed_scaler$                                        # Multipliziert durch die Pulloff-mm zur Berechnung des maximalen Abstands zurück zum Schalter | Multiplied by the pull-off mm to calculate the maximum distance back to the switch
    motor0:                                                   # Ab hier wird der Motor (X) konfiguriert | The Stepper (X) is configured from here
      limit_neg_pin: gpio.36:$x_achse_limit_neg_pin$                  # Pin des Endschalters (X) sowie der Abfragewert. Ändern wenn der Endschalter falschherum erkannt wird. | Pin of the limit switch (X) and the query value. Change if the limit switch is detected the wrong way round.
      hard_limits: $x_achse_hard_limits$                                  # Hard limits = true: alle Bewegungen stoppen (Fehlerzustand) beim Auslösen des Endschalters | Hard limits = true stop all movements (error state) when the limit switch is triggered
      stepstick:                                              # Ab hier werden die Steppertreiber konfiguriert | The stepper driver are configured from here
        step_pin: I2SO.1                                        # Nicht ändern! | do not change!
        direction_pin: I2SO.2:$x_achse_direction_pin$                  # Konfiguration des Richtungs Pinnes der Achse (X) | Configuration of the direction pin of the axis (X)

  y:                                                          # Ab hier wird der Stepper Y konfiguriert siehe dazu X-Achsen Konfiguration | From here, the stepper Y are configured see X-axis configuration  
    steps_per_mm: $y_achse_steps_per_mm$
    max_rate_mm_per_min: $y_achse_max_rate_mm_per_min$
    acceleration_mm_per_sec2: $y_achse_acceleration_mm_per_sec2$
    max_travel_mm: $y_achse_max_travel_mm$
    soft_limits: $y_achse_soft_limits$
    homing:
      cycle: $y_achse_cycle$
      positive_direction: false
      mpos_mm: $y_achse_mpos_mm$
      feed_mm_per_min: $y_achse_feed_mm_per_min$
      seek_mm_per_min: $y_achse_seek_mm_per_min$
      settle_ms: $y_achse_settle_ms$
      seek_scaler: $y_achse_seek_scaler$
      feed_scaler: $y_achse_feed_scaler$

    motor0:
      limit_neg_pin: gpio.35:$y_achse_limit_neg_pin$
      hard_limits: $y_achse_hard_limits$
      pulloff_mm: 10.000
      stepstick:
        step_pin: I2SO.6
        direction_pin: I2SO.5:$y_achse_direction_pin$
 
  z:                                                          # Ab hier wird der Stepper Z konfiguriert siehe dazu X-Achsen Konfiguration | From here, the stepper Y are configured see X-axis configuration 
    steps_per_mm: $z_achse_steps_per_mm$
    max_rate_mm_per_min: $z_achse_max_rate_mm_per_min$
    acceleration_mm_per_sec2: $z_achse_acceleration_mm_per_sec2$
    max_travel_mm: $z_achse_max_travel_mm$
    soft_limits: $z_achse_soft_limits$
    homing:
      cycle: $z_achse_cycle$
      positive_direction: false
      mpos_mm: $z_achse_mpos_mm$
      feed_mm_per_min: $z_achse_feed_mm_per_min$
      seek_mm_per_min: $z_achse_seek_mm_per_min$
      settle_ms: $z_achse_settle_ms$
      seek_scaler: $z_achse_seek_scaler$
      feed_scaler: $z_achse_feed_scaler$

    motor0:
      limit_neg_pin: gpio.34:$z_achse_limit_neg_pin$
      hard_limits: $z_achse_hard_limits$
      pulloff_mm: 5.000
      stepstick:
        step_pin: I2SO.3 
        direction_pin: I2SO.4:$z_achse_direction_pin$
        
i2so:
  bck_pin: gpio.16                                              # Nicht ändern! | do not change!
  data_pin: gpio.21                                             # Nicht ändern! | do not change!
  ws_pin: gpio.17                                               # Nicht ändern! | do not change!

  
control:
  safety_door_pin: gpio.14                                      # Nicht ändern! | do not change!
  reset_pin: gpio.25                                            # Nicht ändern! | do not change!
  feed_hold_pin: gpio.26                                        # Nicht ändern! | do not change!
  cycle_start_pin: gpio.27                                      # Nicht ändern! | do not change!
  macro0_pin: NO_PIN
  macro1_pin: NO_PIN
  macro2_pin: NO_PIN
  macro3_pin: NO_PIN

macros:
  startup_line0:
  startup_line1:
  macro0:
  macro1:
  macro2:
  macro3:

coolant:
  flood_pin: gpio.23                                            # Nicht ändern! | do not change!
  mist_pin: NO_PIN                                              # Nicht ändern! | do not change!
  delay_ms: $delay_ms$                                                   # Einschaltverzögerung der Kühlung | Switch-on delay for cooling

#probe:                                                         # Konfiguration des Probe-Endschalter | Configuration of the probe limit switch
#  pin: gpio.22                                                 # Nicht ändern! | do not change!
#  check_mode_start: false #true                                # Erzwingt einen Probe check vor dem Starten | Forces a probe check before starting

Laser:
  pwm_hz: $pwm_hz$                                                  # PWM in hz für das Lasernetzteil | PWM in hz for the laser power supply
  output_pin: gpio.32                                           # Nicht ändern! | do not change!
  enable_pin: I2SO.7                                            # Nicht ändern! | do not change!
  disable_with_s0: false                                        # Nicht ändern! | do not change!
  s0_with_disable: false                                        # Nicht ändern! | do not change!
  tool_num: 0                                                   # Nicht ändern! | do not change!
  speed_map: 0=0.000% 1000=100.000%                             # Nicht ändern! | do not change!

#PWM:                                                        # Konfiguration der PWM für eine Spindel | Configuration of the PWM for a spindle
#  direction_pin: NO_PIN                                        # Nicht ändern! | do not change!
#  spinup_ms: 1000                                              # Hochfahrzeit der Spindel zu RPM Max | Spindle ramp-up time to RPM Max
#  spindown_ms: 1000                                            # Herunterfahrzeit der Spindel | Spindle shutdown time
  
user_outputs:
  analog0_pin: NO_PIN                                           # Nicht ändern! | do not change!
  analog1_pin: NO_PIN                                           # Nicht ändern! | do not change!
  analog2_pin: NO_PIN                                           # Nicht ändern! | do not change!
  analog3_pin: NO_PIN                                           # Nicht ändern! | do not change!
  analog0_hz: 5000                                              # Nicht ändern! | do not change!
  analog1_hz: 5000                                              # Nicht ändern! | do not change!
  analog2_hz: 5000                                              # Nicht ändern! | do not change!
  analog3_hz: 5000                                              # Nicht ändern! | do not change!
  digital0_pin: NO_PIN                                          # Nicht ändern! | do not change!
  digital1_pin: NO_PIN                                          # Nicht ändern! | do not change!
  digital2_pin: NO_PIN                                          # Nicht ändern! | do not change!
  digital3_pin: NO_PIN                                          # Nicht ändern! | do not change!

start:                                                       # Konfiguration des Einschaltverhaltens | Configuration of the switch-on behavior
  must_home: $must_home$                                        # Maschine muss sich homen | Machine must homing


#Garsatra v1.0 pinMap

# X- gpio.36
# Z- gpio.34
# Y- gpio.35
# Probe gpio.22

# I2C_SDA gpio.0
# I2C_SCL gpio.4
# I2S_BCK gpio.16
# I2S_WS gpio.17
# I2S_DATA gpio.21

# XYZ_EN I2SO.0
# X_STEP I2SO.1
# X_DIR I2SO.2
# Z_STEP I2SO.3
# Z_DIR I2SO.4
# Y_STEP I2SO.6
# Y_DIR I2SO.5

# Flood_pin gpio.23
# Laser enable I2SO.7
# Laser output PWM gpio.32

"

    ''' <summary>
    ''' Serial port name; Nothing until assigned.
    ''' </summary>
    Public serportname As String


    ''' <summary>
    ''' One outgoing packet made of four byte lists; each property has a New initializer, so every
    ''' instance starts with empty lists that can take Add at once without a Nothing check.
    ''' </summary>
    Public Class senddata_
        Public Property block As New List(Of Byte)
        Public Property Header As New List(Of Byte)
        Public Property crc As New List(Of Byte)
        Public Property data_to_send As New List(Of Byte)
    End Class

End Module
