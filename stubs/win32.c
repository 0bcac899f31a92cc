/* Stand-in for the Windows user32 and kernel32 calls that CloseCompilerWindow makes, built into
   libuser32.so and libkernel32.so beside the program. No window has the compiler's title on this
   machine, so FindWindowA finds none, and the calls on that window do nothing. The program declares
   every argument and result as a 64-bit Long. */
#include <stdint.h>

int64_t FindWindowA(const char *class_name, const char *window_name) { return 0; }
int64_t GetWindowThreadProcessId(int64_t window, int64_t process_id) { return 0; }
int64_t OpenProcess(int64_t access, int64_t inherit, int64_t process_id) { return 0; }
int64_t PostMessageA(int64_t window, int64_t message, int64_t wparam, int64_t lparam) { return 0; }
int64_t WaitForSingleObject(int64_t handle, int64_t milliseconds) { return 0; }
