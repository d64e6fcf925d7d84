// Plain stand-in for the Minecraft server jar, for running and testing this program without the
// real server, which is a host program and is not rebuilt here. It only prints log lines in the
// server's form and answers a few console commands read from standard input:
//   say <text>  prints the text as an INFO line
//   stop        prints a stopping line and exits 0
//   crash       prints an ERROR line on standard error and exits 1
//   anything else prints a WARN line; end of input ends it.
import java.io.BufferedReader;
import java.io.InputStreamReader;
import java.io.PrintStream;
import java.lang.management.ManagementFactory;
import java.time.LocalTime;
import java.time.format.DateTimeFormatter;

public class Server {
    static void log(PrintStream out, String level, String text) {
        out.println("[" + LocalTime.now().format(DateTimeFormatter.ofPattern("HH:mm:ss")) + "] [Server thread/" + level + "]: " + text);
        out.flush();
    }

    public static void main(String[] args) throws Exception {
        log(System.out, "INFO", "Starting minecraft server (stand-in), arguments: " + String.join(" ", args));
        String heap = "?";
        for (String arg : ManagementFactory.getRuntimeMXBean().getInputArguments()) {
            if (arg.startsWith("-Xmx")) {
                heap = arg.substring(4);
            }
        }
        log(System.out, "INFO", "Maximum heap size: " + heap);
        log(System.out, "INFO", "Done! For help, type \"help\"");
        BufferedReader in = new BufferedReader(new InputStreamReader(System.in));
        String line;
        while ((line = in.readLine()) != null) {
            if (line.equals("stop")) {
                log(System.out, "INFO", "Stopping the server");
                System.exit(0);
            } else if (line.equals("crash")) {
                log(System.err, "ERROR", "The server crashed");
                System.exit(1);
            } else if (line.startsWith("say ")) {
                log(System.out, "INFO", "[Server] " + line.substring(4));
            } else {
                log(System.out, "WARN", "Unknown command: " + line);
            }
        }
    }
}
