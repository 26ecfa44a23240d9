/*
 * Groups nine alarms, each with a state field and a count field.
 */
namespace WAVlibDiagE1
{
    /// <summary>
    /// A value type, so a copy carries all eighteen fields, and changes to a copy never reach the
    /// original.
    /// </summary>
    public struct stAlarmes
    {
        public int ALARM_RAIS_state;
        public int ALARM_RAIS_state_cnt;
        public int ALARM_AISS_state;
        public int ALARM_AISS_state_cnt;
        public int ALARM_AIS16S_state;
        public int ALARM_AIS16S_state_cnt;
        public int ALARM_LOSS_state;
        public int ALARM_LOSS_state_cnt;
        public int ALARM_CRC4_state;
        public int ALARM_CRC4_state_cnt;
        public int ALARM_MFSYNC_state;
        public int ALARM_MFSYNC_state_cnt;
        public int ALARM_SYNC_state;
        public int ALARM_SYNC_state_cnt;
        public int ALARM_RSLIP_state;
        public int ALARM_RSLIP_state_cnt;
        public int ALARM_LINKDOWN_state;
        public int ALARM_LINKDOWN_state_cnt;
    }
}
