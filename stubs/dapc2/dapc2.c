/*
 * Stand-in for dapc2.dll, the native client library of the messaging gateway, which cannot be
 * had here. It holds only the functions 005_EllaNexGateway calls, with the structure layouts
 * and codes of Dapc.vb and DapEnums.vb. No server is reached: a session keeps what it was sent.
 * A submit gets an id and success (terminal 0 is rejected), a cancel of an unknown or already
 * cancelled id is rejected, and initiate delivery hands back a notification for each submit
 * that asked for one and a poll report from each terminal that was sent a poll. The monitor
 * callbacks see one line for each request (Tx) and each answer (Rx).
 * Built by build.sh; Mono finds it as "dapc2.dll" through libdapc2.so.
 */
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <stdint.h>

enum { DAP_SUCCESS = 0, DAP_ERR_INTERNAL = -1, DAP_ERR_NOT_PROCESSED = -2, DAP_ERR_REJECTED = -3 };
enum { RESP_NONE = -1, RESP_OK = 0, RESP_REJECTED = 2, RESP_XML_OK = 100, RESP_XML_QUEUED = 101 };
enum { STATUS_DELIVERED = 1, STATUS_CANCELLED = 2 };
enum { DAP_NONE = -1, DAP_FALSE = 0, DAP_TRUE = 1 };
#define CONNECT_XML 0x10
#define API_VERSION 0x200

typedef struct { int sec, min, hour, mday, mon, year, wday, yday, isdst; } dap_tm;

typedef struct {
    uint32_t terminal_id, control_station_id; char auth[11]; int message_type; char payload[1025];
    int command_code, information_type, priority; dap_tm validity_time; short lifetime; int notification;
    dap_tm deferred_delivery_time; int number_of_repeats, repeat_interval; short message_number, submessage_counter;
    char geographic_area_name[21]; int terminal_acknowledgement, transport, sync_interval; char reserved[12];
} submit_rq;
typedef struct {
    char flag; int response_code; char message_identifier[9]; uint32_t mid, terminal_id;
    dap_tm timestamp, estimated; short message_number; char reserved[16];
} submit_rs;
typedef struct submit_message { submit_rq rq; submit_rs rs; int rc; struct submit_message *next; } submit_message;

typedef struct { uint32_t control_station_id; char auth[11]; char message_identifier[9]; uint32_t mid; char reserved[16]; } cancel_rq;
typedef struct { char flag; int response_code; char message_identifier[9]; uint32_t mid; dap_tm timestamp; int message_status; char reserved[16]; } cancel_rs;
typedef struct cancel_message { cancel_rq rq; cancel_rs rs; int rc; struct cancel_message *next; } cancel_message;

typedef struct { uint32_t control_station_id; char auth[11]; int request_type; char value[11]; char reserved[16]; } registration_rq;
typedef struct { char flag; int response_code; int request_type; dap_tm timestamp; char reserved[16]; } registration_rs;
typedef struct { registration_rq rq; registration_rs rs; int rc; } registration;

typedef struct { uint32_t control_station_id; char auth[11]; char reserved[16]; } delivery_rq;
typedef struct { char flag; int response_code; uint32_t available_count; void *mw; dap_tm timestamp; uint32_t received_count; char reserved[16]; } delivery_rs;
typedef struct { delivery_rq rq; delivery_rs rs; int rc; } initiate_delivery;

typedef struct {
    uint32_t control_station_id, terminal_id; char data_version; char payload[2061]; dap_tm received_timestamp;
    char message_identifier[9]; uint32_t mid; int more; dap_tm timestamp; int read, burst_type;
    unsigned char control_word, destination_address, message_descriptor, user_data[2048]; uint32_t user_data_len;
    int les_response_requested; char geographic_area[21]; int app_response_requested; char reserved[16];
} deliver_rq;
typedef struct { char flag; int response_code; uint32_t control_station_id; dap_tm timestamp; char reserved[16]; } deliver_rs;
typedef struct deliver_message { deliver_rq rq; deliver_rs rs; int rc; void *next; } deliver_message;

typedef struct {
    uint32_t notification_id, control_station_id, terminal_id; int message_status; dap_tm message_status_timestamp;
    int message_number; char message_identifier[9]; uint32_t mid; int more; dap_tm timestamp; int read; char reserved[16];
} notification_rq;
typedef struct { char flag; int response_code; uint32_t notification_id; dap_tm timestamp; char reserved[16]; } notification_rs;
typedef struct deliver_notification { notification_rq rq; notification_rs rs; int rc; void *next; } deliver_notification;

typedef struct { int32_t digital_input; int digital_output, inverted; unsigned char io_type; } line_io;
typedef struct {
    unsigned char poll_type; float latitude, longitude, altitude, temperature, battery_volts, battery_volt_diff, speed, heading;
    line_io line1, line2, line3, line4; int alarm_e, alarm_f, operational_mode, active_schedule, battery_error, time_synch_error;
    uint32_t time; int user_flag0, user_flag1, alarm_c, alarm_d; char reserved[16];
} poll_message;

typedef struct { int rc; const char *code; const char *description; } rc_description;

typedef void (*monitor_callback)(void *session, const char *text, int size);
typedef int (*message_callback)(void *session, initiate_delivery *id, deliver_message *dm);
typedef int (*notification_callback)(void *session, initiate_delivery *id, deliver_notification *dn);

#define MAX_SENT 256
typedef struct {
    char id[9]; uint32_t mid, terminal_id, control_station_id; short message_number;
    int notify, poll, status, notified, answered;
} sent_message;

typedef struct {
    int open, connect_type, version; char server[256];
    monitor_callback tx, rx; uint32_t counter, notifications;
    sent_message sent[MAX_SENT]; int nsent;
} session;

static void now_tm(dap_tm *t)
{
    time_t now = time(NULL); struct tm g;
    gmtime_r(&now, &g);
    t->sec = g.tm_sec; t->min = g.tm_min; t->hour = g.tm_hour; t->mday = g.tm_mday; t->mon = g.tm_mon;
    t->year = g.tm_year; t->wday = g.tm_wday; t->yday = g.tm_yday; t->isdst = 0;
}

static void monitor(session *s, int transmit, const char *fmt, ...)
{
    char text[1200]; va_list ap;
    monitor_callback cb = transmit ? s->tx : s->rx;
    if (!cb) return;
    va_start(ap, fmt); vsnprintf(text, sizeof text, fmt, ap); va_end(ap);
    cb(s, text, (int)strlen(text));
}

static int ok_code(session *s) { return (s->connect_type == CONNECT_XML) ? RESP_XML_OK : RESP_OK; }

static int check(session *s) { return !s ? DAP_ERR_INTERNAL : (!s->open ? DAP_ERR_NOT_PROCESSED : DAP_SUCCESS); }

static const rc_description descriptions[] = {
    { DAP_SUCCESS, "DAP_SUCCESS", "Success" },
    { DAP_ERR_INTERNAL, "DAP_ERR_INTERNAL", "Internal error or no session" },
    { DAP_ERR_NOT_PROCESSED, "DAP_ERR_NOT_PROCESSED", "Request not processed: the session is not open" },
    { DAP_ERR_REJECTED, "DAP_ERR_REJECTED", "Request rejected by the gateway" },
};
static rc_description unknown = { 0, "DAP_UNKNOWN", "Unknown return code" };

const rc_description *DAP_RC_describe(int rc)
{
    for (size_t i = 0; i < sizeof descriptions / sizeof descriptions[0]; i++)
        if (descriptions[i].rc == rc) return &descriptions[i];
    unknown.rc = rc;
    return &unknown;
}
int DAP_RC_error(int rc) { return rc < 0; }
int DAP_RC_warning(int rc) { return rc > 0; }

void *DAP_create_session_v(short version)
{
    session *s;
    if (version != API_VERSION || !(s = calloc(1, sizeof *s))) return NULL;
    s->version = version;
    return s;
}
int DAP_destroy_session(session *s) { if (!s) return DAP_ERR_INTERNAL; free(s); return DAP_SUCCESS; }
int DAP_set_connect_type(session *s, int type) { if (!s) return DAP_ERR_INTERNAL; s->connect_type = type; return DAP_SUCCESS; }
int DAP_set_version(session *s, int version) { if (!s) return DAP_ERR_INTERNAL; s->version = version; return DAP_SUCCESS; }
int DAP_set_server(session *s, const char *server)
{
    if (!s) return DAP_ERR_INTERNAL;
    snprintf(s->server, sizeof s->server, "%s", server ? server : "");
    return DAP_SUCCESS;
}
int DAP_set_monitors(session *s, monitor_callback tx, monitor_callback rx)
{
    if (!s) return DAP_ERR_INTERNAL;
    s->tx = tx; s->rx = rx;
    return DAP_SUCCESS;
}

int DAP_open_session(session *s)
{
    if (!s) return DAP_ERR_INTERNAL;
    monitor(s, 1, "OPEN %s connect=%d version=%d", s->server, s->connect_type, s->version);
    if (!s->server[0]) { monitor(s, 0, "OPEN failed: no server"); return DAP_ERR_NOT_PROCESSED; }
    s->open = 1;
    monitor(s, 0, "OPEN ok");
    return DAP_SUCCESS;
}
int DAP_close_session(session *s)
{
    if (!s) return DAP_ERR_INTERNAL;
    monitor(s, 1, "CLOSE");
    s->open = 0;
    return DAP_SUCCESS;
}

void DAP_submit_message_init(submit_message *sm)
{
    memset(sm, 0, sizeof *sm);
    sm->rq.command_code = sm->rq.information_type = sm->rq.priority = DAP_NONE;
    sm->rq.transport = sm->rq.sync_interval = DAP_NONE;
    sm->rq.notification = sm->rq.terminal_acknowledgement = DAP_NONE;
    sm->rq.message_number = sm->rq.submessage_counter = -1;
    sm->rs.response_code = RESP_NONE;
    sm->rc = DAP_ERR_NOT_PROCESSED;
}

/* The poll number of a poll payload: "F" and two hex digits, or one hex digit. */
static int poll_number(const char *payload)
{
    char digits[3] = { 0 };
    if (payload[0] == 'F') memcpy(digits, payload + 1, 2); else digits[0] = payload[0];
    return (int)strtol(digits, NULL, 16);
}

int DAP_submit_message_exec(session *s, submit_message *sm)
{
    int result = check(s);
    for (submit_message *m = sm; m; m = m->next) {
        m->rc = result;
        if (result != DAP_SUCCESS) continue;
        monitor(s, 1, "SUBMIT terminal=%u category=%d info=%d command=%d payload=%s",
                m->rq.terminal_id, m->rq.message_type, m->rq.information_type, m->rq.command_code, m->rq.payload);
        m->rs.flag = 'A';
        m->rs.terminal_id = m->rq.terminal_id;
        m->rs.message_number = m->rq.message_number;
        now_tm(&m->rs.timestamp);
        m->rs.estimated = m->rs.timestamp;
        if (m->rq.terminal_id == 0 || s->nsent == MAX_SENT) {
            m->rs.response_code = RESP_REJECTED;
            m->rc = DAP_ERR_REJECTED;
            monitor(s, 0, "SUBMIT rejected");
            continue;
        }
        sent_message *e = &s->sent[s->nsent++];
        memset(e, 0, sizeof *e);
        e->mid = ++s->counter;
        snprintf(e->id, sizeof e->id, "%08u", e->mid);
        e->terminal_id = m->rq.terminal_id;
        e->control_station_id = m->rq.control_station_id;
        e->message_number = m->rq.message_number;
        e->notify = (m->rq.notification == DAP_TRUE);
        e->poll = (m->rq.information_type == 15 && m->rq.command_code == 2 && m->rq.payload[0]) ? poll_number(m->rq.payload) : -1;
        e->status = STATUS_DELIVERED;
        memcpy(m->rs.message_identifier, e->id, sizeof e->id);
        m->rs.mid = e->mid;
        m->rs.response_code = (s->connect_type == CONNECT_XML) ? RESP_XML_QUEUED : RESP_OK;
        monitor(s, 0, "SUBMIT ok id=%s", e->id);
    }
    return sm->rc;
}

void DAP_cancel_message_init(cancel_message *cm)
{
    memset(cm, 0, sizeof *cm);
    cm->rs.response_code = RESP_NONE;
    cm->rc = DAP_ERR_NOT_PROCESSED;
}

int DAP_cancel_message_exec(session *s, cancel_message *cm)
{
    sent_message *e = NULL;
    if ((cm->rc = check(s)) != DAP_SUCCESS) return cm->rc;
    monitor(s, 1, "CANCEL id=%s", cm->rq.message_identifier);
    for (int i = 0; i < s->nsent; i++)
        if (strcmp(s->sent[i].id, cm->rq.message_identifier) == 0) e = &s->sent[i];
    cm->rs.flag = 'A';
    memcpy(cm->rs.message_identifier, cm->rq.message_identifier, sizeof cm->rs.message_identifier);
    now_tm(&cm->rs.timestamp);
    if (!e || e->status == STATUS_CANCELLED) {
        cm->rs.response_code = RESP_REJECTED;
        cm->rs.message_status = e ? e->status : 0;
        monitor(s, 0, "CANCEL rejected");
        return cm->rc = DAP_ERR_REJECTED;
    }
    e->status = cm->rs.message_status = STATUS_CANCELLED;
    cm->rs.mid = e->mid;
    cm->rs.response_code = ok_code(s);
    monitor(s, 0, "CANCEL ok id=%s", e->id);
    return cm->rc;
}

void DAP_registration_init(registration *reg)
{
    memset(reg, 0, sizeof *reg);
    reg->rs.response_code = RESP_NONE;
    reg->rc = DAP_ERR_NOT_PROCESSED;
}

int DAP_registration_exec(session *s, registration *reg)
{
    if ((reg->rc = check(s)) != DAP_SUCCESS) return reg->rc;
    monitor(s, 1, "REGISTER station=%u type=%d value=%s", reg->rq.control_station_id, reg->rq.request_type, reg->rq.value);
    reg->rs.flag = 'A';
    reg->rs.request_type = reg->rq.request_type;
    reg->rs.response_code = ok_code(s);
    now_tm(&reg->rs.timestamp);
    monitor(s, 0, "REGISTER ok");
    return reg->rc;
}

void DAP_initiate_delivery_init(initiate_delivery *id)
{
    memset(id, 0, sizeof *id);
    id->rs.response_code = RESP_NONE;
    id->rc = DAP_ERR_NOT_PROCESSED;
}

int DAP_initiate_delivery_exec(session *s, initiate_delivery *id, message_callback mc, notification_callback nc)
{
    uint32_t available = 0;
    if ((id->rc = check(s)) != DAP_SUCCESS) return id->rc;
    monitor(s, 1, "DELIVER station=%u", id->rq.control_station_id);
    for (int i = 0; i < s->nsent; i++) {
        sent_message *e = &s->sent[i];
        available += (e->notify && !e->notified) + (e->poll >= 0 && !e->answered && e->status != STATUS_CANCELLED);
    }
    id->rs.available_count = available;
    for (int i = 0; i < s->nsent; i++) {
        sent_message *e = &s->sent[i];
        if (e->notify && !e->notified && nc) {
            deliver_notification dn;
            memset(&dn, 0, sizeof dn);
            dn.rq.notification_id = ++s->notifications;
            dn.rq.control_station_id = e->control_station_id;
            dn.rq.terminal_id = e->terminal_id;
            dn.rq.message_status = e->status;
            now_tm(&dn.rq.message_status_timestamp);
            dn.rq.message_number = e->message_number;
            memcpy(dn.rq.message_identifier, e->id, sizeof e->id);
            dn.rq.mid = e->mid;
            dn.rq.more = (int)(available - id->rs.received_count - 1);
            dn.rq.timestamp = dn.rq.message_status_timestamp;
            dn.rc = DAP_ERR_NOT_PROCESSED;
            dn.rc = nc(s, id, &dn);
            monitor(s, 0, "NOTIFICATION id=%s status=%d accepted=%d", e->id, e->status, dn.rc == DAP_SUCCESS);
            if (dn.rc == DAP_SUCCESS) { e->notified = 1; id->rs.received_count++; }
        }
        if (e->poll >= 0 && !e->answered && e->status != STATUS_CANCELLED && mc) {
            /* The terminal answers a poll with a poll report; its user data starts with the time. */
            deliver_message dm;
            time_t now = time(NULL);
            memset(&dm, 0, sizeof dm);
            dm.rq.terminal_id = e->terminal_id;
            dm.rq.data_version = '1';
            now_tm(&dm.rq.received_timestamp);
            dm.rq.timestamp = dm.rq.received_timestamp;
            dm.rq.mid = ++s->counter;
            snprintf(dm.rq.message_identifier, sizeof dm.rq.message_identifier, "%08u", dm.rq.mid);
            dm.rq.more = (int)(available - id->rs.received_count - 1);
            dm.rq.burst_type = 1;
            dm.rq.message_descriptor = (unsigned char)(128 | (e->poll & 63));
            dm.rq.user_data[0] = (unsigned char)(now >> 24); dm.rq.user_data[1] = (unsigned char)(now >> 16);
            dm.rq.user_data[2] = (unsigned char)(now >> 8); dm.rq.user_data[3] = (unsigned char)now;
            dm.rq.user_data_len = 4;
            dm.rc = DAP_ERR_NOT_PROCESSED;
            dm.rc = mc(s, id, &dm);
            monitor(s, 0, "MESSAGE id=%s terminal=%u poll=%d accepted=%d", dm.rq.message_identifier, e->terminal_id, e->poll, dm.rc == DAP_SUCCESS);
            if (dm.rc == DAP_SUCCESS) { e->answered = 1; id->rs.received_count++; }
        }
    }
    id->rs.flag = 'A';
    id->rs.response_code = ok_code(s);
    now_tm(&id->rs.timestamp);
    return id->rc;
}

/* Decodes the poll report made above: the poll type from the descriptor, the time from the data. */
int DMR_pollDecode(int burst_type, unsigned char control_word, unsigned char destination_address,
                   unsigned char message_descriptor, const unsigned char *user_data, int app_response_requested,
                   poll_message *pms)
{
    if (!user_data || !pms) return 0;
    memset(pms, 0, sizeof *pms);
    pms->poll_type = message_descriptor & 63;
    pms->time = ((uint32_t)user_data[0] << 24) | ((uint32_t)user_data[1] << 16) | ((uint32_t)user_data[2] << 8) | user_data[3];
    return 1;
}
