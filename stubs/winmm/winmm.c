/* Stands in for winmm.dll (timeSetEvent, timeKillEvent as MediaTimer calls them) under Mono on Linux.
   The one non-VB part of DAS51: Windows DLLs are not to be had. Built into libwinmm.so beside DAS51.exe.
   One timer thread, as in winmm, calls each due event's callback; TIME_PERIODIC (1) re-arms, else one-shot.
   The thread ends when no event is left, as Mono waits at exit for a native thread that has called into it. */
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <time.h>

typedef void (*TimeProc)(uint32_t id, uint32_t msg, intptr_t user, intptr_t p1, intptr_t p2);

typedef struct Event {
    uint32_t id, period;
    uint64_t due; /* microseconds */
    TimeProc proc;
    intptr_t user;
    struct Event *next;
} Event;

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t wake;
static int running;
static Event *events;
static uint32_t lastId;

static uint64_t now_us(void) {
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return (uint64_t)t.tv_sec * 1000000 + t.tv_nsec / 1000;
}

static void *run(void *arg) {
    (void)arg;
    pthread_mutex_lock(&lock);
    for (;;) {
        Event *e, *first = NULL;
        for (e = events; e; e = e->next)
            if (!first || e->due < first->due) first = e;
        if (!first) break;
        uint64_t now = now_us();
        if (first->due > now) {
            struct timespec t;
            clock_gettime(CLOCK_MONOTONIC, &t);
            uint64_t ns = (uint64_t)t.tv_nsec + (first->due - now) * 1000;
            t.tv_sec += ns / 1000000000;
            t.tv_nsec = ns % 1000000000;
            pthread_cond_timedwait(&wake, &lock, &t);
            continue;
        }
        uint32_t id = first->id;
        TimeProc proc = first->proc;
        intptr_t user = first->user;
        if (first->period) {
            first->due += first->period * 1000ull;
        } else {
            Event **p = &events;
            while (*p != first) p = &(*p)->next;
            *p = first->next;
            free(first);
        }
        pthread_mutex_unlock(&lock);
        proc(id, 0, user, 0, 0);
        pthread_mutex_lock(&lock);
    }
    running = 0;
    pthread_mutex_unlock(&lock);
    return NULL;
}

__attribute__((constructor)) static void init(void) {
    pthread_condattr_t a;
    pthread_condattr_init(&a);
    pthread_condattr_setclock(&a, CLOCK_MONOTONIC);
    pthread_cond_init(&wake, &a);
}

uint32_t timeSetEvent(uint32_t delay, uint32_t resolution, TimeProc proc, intptr_t user, uint32_t mode) {
    (void)resolution;
    Event *e = malloc(sizeof *e);
    if (!e) return 0;
    pthread_mutex_lock(&lock);
    if (++lastId == 0) lastId = 1;
    uint32_t id = e->id = lastId;
    e->period = (mode & 1) ? delay : 0;
    e->due = now_us() + delay * 1000ull;
    e->proc = proc;
    e->user = user;
    e->next = events;
    events = e;
    if (!running) {
        pthread_t t;
        running = pthread_create(&t, NULL, run, NULL) == 0;
        if (running) pthread_detach(t);
    }
    pthread_cond_signal(&wake);
    pthread_mutex_unlock(&lock);
    return id;
}

uint32_t timeKillEvent(uint32_t id) {
    Event **p;
    pthread_mutex_lock(&lock);
    for (p = &events; *p; p = &(*p)->next)
        if ((*p)->id == id) {
            Event *e = *p;
            *p = e->next;
            free(e);
            pthread_mutex_unlock(&lock);
            return 0;
        }
    pthread_mutex_unlock(&lock);
    return 11; /* MMSYSERR_INVALPARAM */
}
